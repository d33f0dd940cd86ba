' Provides a user control of up to ten numbered code boxes (qtbCode1 to qtbCode10) that collects
' code values, either one per box or as from/to pairs, and exchanges them with a
' frmMasterFileSelect picker. Count decides how many boxes are visible and read. CurrCodeDef sets
' alignment, maximum length and whether key presses are limited to digits, and CurrSelectionType
' lays the boxes out in one row or in pairs with a between label. Callers load values with
' SetValues and read them with GetValues, and the button opens the picker, whose SetupData and
' ReturnData events are answered from and written back into the same boxes. Each box is found by
' building its name and looking it up in Me.Controls, so a box whose name doesn't match is
' skipped, or in ChangeSelectionType ends the layout loop.
Option Explicit On
Option Strict On

Imports QSSSystem.QSSNetBase
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI.Controls
Imports QSSSystem.Databases

Public Class ucPayName
    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers below fire for the picker
    ''' created in btnPayCodeSelections_Click; it keeps pointing at the disposed form after the
    ''' dialog closes.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Errors while clearing during construction are ignored, so a failure here cannot stop the
        ' control from being created.
        On Error Resume Next
        ClearField()

    End Sub
    ''' <summary>
    ''' Number of boxes in use. The setter first sizes the control so its right edge sits one pixel
    ''' past the last used box, then shows boxes 1 to Count and hides the rest. For example, Count =
    ''' 3 sets Width to qtbCode3.Left + qtbCode3.Width + 1, shows boxes 1 to 3 and hides 4 to 10.
    ''' Values outside 1 to 10 fall back to 10 without changing the width.
    ''' </summary>
    <ComponentModel.Category("Custom"), _
    ComponentModel.Browsable(True), _
    ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)

            _Count = value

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
                    _Count = 10
            End Select

            ' From here on, a failure on one box is ignored and the loop carries on with the next.
            On Error Resume Next
            ' VISIBLE PROPERTY OF TEXTBOXES SHOULD BE ALLOWED BASED ON GIVEN VALUE OF COUNT
            ' SET TO DEFAULT IF VALUE IS INCONGRUOUS TO RANGE OF VALUES ALLOWED
            If (value <= 0) OrElse (value > 10) Then
                _Count = 10
            End If

            Dim i As Integer
            For i = 1 To _Count
                Dim strCode As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(strCode) Then
                    Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                    qtb.Visible = True
                End If
            Next

            ' With all ten boxes shown there is nothing left to hide.
            If _Count = 10 Then
                Exit Property
            End If

            For i = (_Count + 1) To 10
                Dim strCode As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(strCode) Then
                    Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                    qtb.Visible = False
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Starts at 10 to match the DefaultValue attribute on Count, so a control never given a Count
    ''' shows and reads all ten boxes.
    ''' </summary>
    Private _Count As Integer = 10
    ''' <summary>
    ''' Empties all ten boxes whatever Count is, so hidden boxes lose their text too.
    ''' </summary>
    Public Sub ClearField()
        On Error Resume Next
        ' CLEARS TEXTBOX FIELDS TO START A CLEAN SLATE ON RE-SET
        Dim TextBoxes(Count - 1) As String
        Dim i As Integer
        For i = 1 To 10
            Dim strCode As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(strCode) Then
                Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                qtb.Clear()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clears every box, then writes values(0) into qtbCode1, values(1) into qtbCode2 and so on.
    ''' Count is not consulted, so a hidden box can receive a value, and items past the tenth find
    ''' no box and are dropped. A Nothing array leaves all boxes empty. For a Numeric definition
    ''' each written box is passed to FormatNumericTextBox; any exception stops the filling at that
    ''' box and is discarded.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()

        If values Is Nothing Then Exit Sub
        Try
            Dim i As Integer
            For i = 1 To values.Length
                Dim strCode As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(strCode) Then
                    Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                    Dim strValue As String = values(i - 1)

                    qtb.Text = strValue
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(qtb)
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds an array of exactly Count entries from boxes 1 to Count. Numeric definitions take the
    ''' string FormatNumericTextBox returns for each box. Other types pass the text through
    ''' CoreRoutines.GetFixedLengthString with the definition's Length and a space fill character
    ''' when padvalues is True, or return it as typed when False. An entry whose box is missing, or
    ''' whose read fails under On Error Resume Next, stays Nothing.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        ' RETURNS ARRAY OF VALUES PER TEXTBOX QSSPAYCODE
        Dim TextBoxes(Count - 1) As String
        Dim i As Integer
        For i = 1 To Count
            Dim strCode As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(strCode) Then
                Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                Select Case Me.CurrCodeDef.Type
                    Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                        TextBoxes(i - 1) = FormatNumericTextBox(qtb)
                    Case Else
                        If padvalues Then
                            TextBoxes(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, Me.CurrCodeDef.Length, " "c, True)
                        Else
                            TextBoxes(i - 1) = qtb.Text
                        End If
                End Select

            End If
        Next
        Return TextBoxes
    End Function
    ''' <summary>
    ''' Filters typing for every definition type other than Alphanumeric. Any character outside 0 to
    ''' 9 is swallowed by setting Handled, except backspace (code 8), which is let through
    ''' afterwards so editing still works. For example, typing 7 passes and typing A is dropped.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
       qtbCode9.KeyPress, qtbCode8.KeyPress, qtbCode7.KeyPress, qtbCode6.KeyPress, qtbCode5.KeyPress, qtbCode4.KeyPress, _
       qtbCode3.KeyPress, qtbCode2.KeyPress, qtbCode10.KeyPress, qtbCode1.KeyPress
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then
            Exit Sub
        End If

        If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Selects the whole text on entry so typing replaces the current code instead of adding to it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       qtbCode9.Enter, qtbCode8.Enter, qtbCode7.Enter, qtbCode6.Enter, qtbCode5.Enter, qtbCode4.Enter, _
       qtbCode3.Enter, qtbCode2.Enter, qtbCode10.Enter, qtbCode1.Enter

        Dim q As QSSTextBox = TryCast(sender, QSSTextBox)

        If q Is Nothing Then Exit Sub
        q.SelectAll()

    End Sub
    ''' <summary>
    ''' Copies the picker's returned items into the boxes in order, s(0) into qtbCode1. Boxes past
    ''' s.Length keep their old text, and items beyond the tenth are dropped. Numeric definitions
    ''' are reformatted after each write, as SetValues does.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Exit Sub
        Dim i As Integer
        For i = 0 To s.Length - 1
            Dim strCode As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(strCode) Then
                Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                qtb.Text = s(i)
                Select Case Me.CurrCodeDef.Type
                    Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                        FormatNumericTextBox(qtb)
                    Case Else
                        ' nothing here
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hands the picker the current entries: s is resized to Count items and itemCount is set to
    ''' Count, both passed back ByRef. Non-numeric text always goes through GetFixedLengthString, so
    ''' the picker gets the same form as GetValues with padvalues True.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ReDim s(Count - 1)
        itemCount = Count
        Dim i As Integer
        For i = 1 To Count
            Dim strCode As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(strCode) Then
                Dim qtb As QSSTextBox = CType(Me.Controls(strCode), QSSTextBox)
                Select Case Me.CurrCodeDef.Type
                    Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                        s(i - 1) = FormatNumericTextBox(qtb)
                    Case Else
                        s(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, Me.CurrCodeDef.Length, " "c, True)

                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Replaces the button's caption with an icon; if the icon lookup fails, the exception is
    ''' discarded and the button keeps its designer text.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.btnPayCodeSelections.Image = QSSGlobal.GetQSSIcon("icoPROPS16").ToBitmap
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Setting the definition at once reapplies alignment and maximum length to all boxes. The key
    ''' filter, the Validated handler, SetValues, GetValues and both picker handlers read its Type,
    ''' and some read its Length, at the moment they run.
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
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    ''' <summary>
    ''' Passed unchanged as the data source of the picker on each button click; nothing else in this
    ''' control reads it.
    ''' </summary>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property
    Private _currDataTable As DataTable

    ''' <summary>
    ''' Setting this re-lays out the boxes at once through ChangeSelectionType, which also sets
    ''' Me.Size to a fixed size and so replaces the width chosen by the Count setter.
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
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType

    ''' <summary>
    ''' Applies the definition to all ten boxes, hidden or not. Alphanumeric codes align left, every
    ''' other type aligns right, and MaxLength becomes def.Length, so a Length of 4 lets at most
    ''' four characters be typed. Any exception is discarded and leaves the remaining boxes as they
    ''' were.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)

        Try

            For i As Integer = 1 To 10
                Dim k As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(k) Then

                    Dim qt As QSSTextBox = DirectCast(Me.Controls(k), QSSTextBox)
                    With qt
                        .TextAlign = CType(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                               HorizontalAlignment.Left, _
                                               HorizontalAlignment.Right), System.Windows.Forms.HorizontalAlignment)
                        .ContentSpec = CType(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                                 QSSEnumerations.QSSTextSpec.IsAny_Default, _
                                                 QSSEnumerations.QSSTextSpec.IsAny_Default), QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec)
                        .MaxLength = def.Length


                    End With
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Reformats boxes 1 to Count when the definition is Numeric. It has an event-handler signature
    ''' but no Handles clause, so it runs only when called, as the button click does before the
    ''' picker opens.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim i As Integer
        For i = 1 To Me.Count
            Dim k As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(k) Then
                Dim qt As QSSTextBox = DirectCast(Me.Controls(k), QSSTextBox)
                FormatNumericTextBox(qt)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reformats a box once it passes validation, so a Numeric code shows formatted after the user
    ''' leaves the box; other types are left as typed.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbCode9.Validated, qtbCode8.Validated, qtbCode7.Validated, qtbCode6.Validated, qtbCode5.Validated, qtbCode4.Validated, qtbCode3.Validated, qtbCode2.Validated, qtbCode10.Validated, qtbCode1.Validated

        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub

        Dim tb As QSSTextBox = CType(sender, QSSTextBox)

        Call FormatNumericTextBox(tb)

    End Sub
    ''' <summary>
    ''' Formats the numeric boxes first, then shows the picker modally, so execution resumes here
    ''' only after the picker closes. The form is then disposed, and any exception along the way,
    ''' including one from the picker, is discarded.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                Me.FormatNumericTextBoxes(sender, e)
            End If

            ' CurrSortMode is converted to the picker's own SortMode enum by underlying value, so
            ' the two enums must keep matching numbers.
            _SelectorForm = New frmMasterFileSelect("useevents", "payname", Me.CurrDataTable, False, CType(Me.CurrSortMode, frmMasterFileSelect.SortMode))
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Repositions boxes 2 to Count for either layout, while qtbCode1 stays where the designer put
    ''' it. Range places the boxes in from/to pairs with a between label for each pair; any other
    ''' type puts them in one evenly spaced row and hides those labels. A missing box ends the loop
    ''' early.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        ' CHANGES THE SELECTION BEHAVIOR OF THE CONTROL

        Try
            ' Layout constants in pixels work out to wRange = 82, iOffSet = 84, xOffSet = 190 and
            ' hRange = 168, the width taken by one pair including its gap.
            Dim szSingle As New Size(930, 26)
            Dim szRange As New Size(964, 26)
            Dim wSingle As Integer = 73
            Dim wRange As Integer = wSingle + 9
            Dim iOffSet As Integer = wRange + 2
            Dim OutSet As Integer = 117
            Dim yOffSet As Integer = 3
            Dim yLabel As Integer = yOffSet + 4
            Dim xOffSet As Integer = OutSet + wSingle
            Dim hRange As Integer = 2 * wSingle + 22
            Dim strCode As String = "qtbCode"
            Dim strLabel As String = "lblRange_"

            Dim bIsMultiple As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range
            Dim i As Integer
            Dim x, y, z As Integer
            Dim s As String
            Dim qty As QSSTextBox
            Dim pt As Point

            Dim R As Label

            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then

                ' SIZE OF USERCONTROL CHANGES AND QSSTEXTBOXES SHOULD BE ALTERED
                ' ALSO ALTER PROPERTIES OF LABELS
                Me.Size = szRange

                Dim qtb As QSSTextBox
                Dim pNew As Point

                ' Worked positions: i = 2 goes to x = 117 + 0 * 168 + 84 = 201, i = 3 to 117 + 1 *
                ' 168 = 285, and i = 4 to 117 + 168 + 84 = 369, so each pair starts 168 pixels
                ' after the one before.
                For i = 2 To Me.Count
                    ' The string indexer of Me.Controls gives Nothing for an unknown name, and the
                    ' check below turns that into an early exit.
                    qtb = CType(Me.Controls(strCode & i.ToString), QSSTextBox)
                    If qtb Is Nothing Then
                        Exit For
                    End If

                    ' Locate all EVEN position codes
                    If i Mod 2 = 0 Then
                        With qtb
                            .Location = New Point(OutSet + ((CInt(i / 2) - 1) * hRange + iOffSet), yOffSet)
                        End With
                        ' Add BETWEEN label and place it on appropriate location
                        y = CInt(i / 2)
                        s = strLabel & y.ToString
                        R = Nothing
                        If Me.Controls.ContainsKey(s) Then
                            R = CType(Me.Controls(s), Label)
                            R.Visible = bIsMultiple
                            R.BringToFront()
                        Else
                            R = New Label()
                            With R
                                .Name = s
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font
                            End With
                            Me.Controls.Add(CType(R, Control))

                            With R
                                x = xOffSet + hRange * (y - 1)
                                .Location = New Point(x, yLabel)
                                .Visible = bIsMultiple
                                .BringToFront()
                            End With
                        End If
                    Else

                        ' Locate all ODD position codes
                        With qtb
                            pNew = New Point(OutSet + CInt((i - 1) / 2) * hRange, yOffSet)
                            .Location = pNew
                        End With

                    End If

                    qtb.BringToFront()

                Next

                ' Returning here skips the single-row code below, which would otherwise move the
                ' boxes back and shrink the control.
                Exit Sub

            End If

            ' In a single row, box i goes to x = 117 + (i - 1) * 82, so box 2 sits at 199 and box
            ' 3 at 281, all at y = 3.
            For i = 2 To Me.Count
                qty = CType(Me.Controls(strCode & i.ToString), QSSTextBox)
                If qty Is Nothing Then
                    Exit For
                End If

                ' MOVE OTHER CONTROLS BETWEEN THEM
                With qty
                    pt = New Point(OutSet + (i - 1) * wRange, yOffSet)
                    .Location = pt
                End With

                ' hide BETWEEN labels for every set of 2 codes
                If i Mod 2 = 0 Then
                    ' Existing pair labels are hidden because bIsMultiple is False on this path;
                    ' labels never created are left alone.
                    z = CInt(i / 2)
                    s = strLabel & z.ToString
                    R = Nothing
                    If Me.Controls.ContainsKey(s) Then
                        R = CType(Me.Controls(s), Label)
                        R.Visible = bIsMultiple
                    End If
                End If

            Next


            ' Set after the loop so the narrower single-row size applies; an exception earlier
            ' skips it and leaves the previous size.
            Me.Size = szSingle
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Stored only so it can be passed to the picker on the next button click.
    ''' </summary>
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property

    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
End Class
