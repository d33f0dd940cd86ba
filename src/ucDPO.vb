' Shows up to ten code boxes named qtbCode1 to qtbCode10 and lets them be filled by typing, by
' SetValues, or by a modal frmMasterFileSelect dialog. Every routine finds boxes by building the
' name "qtbCode" plus an index and looking it up in Me.Controls, so the names must stay as they
' are. CurrCodeDef is the shared state nearly all routines read: its Type decides key filtering,
' alignment and numeric formatting, and its Length sets MaxLength and padding. Count decides how
' many boxes are shown, read and laid out, while CurrSelectionType arranges them either in a row
' or in pairs with range labels between.
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELNEZA.frmEmployeeAdvancedSearchEx

Public Class ucDPO

    ''' <summary>
    ''' Starts at 10 to match the DefaultValue(10) attribute, so the designer writes no value for
    ''' the full set of boxes.
    ''' </summary>
    Private _Count As Integer = 10

    Public Sub New()
        InitializeComponent()
        ' Lets construction go on even if clearing the boxes fails.
        On Error Resume Next
        Me.ClearField()
    End Sub

#Region " Events and Event Declarations "

#End Region

#Region " Properties "

    ''' <summary>
    ''' Setting Count resizes the control and shows or hides boxes at once. ChangeSelectionType also
    ''' sets Size and only lays out boxes up to Count, so whichever of Count and CurrSelectionType
    ''' is set last decides the final width.
    ''' </summary>
    <DefaultValue(10), Category("Custom"), Browsable(True)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal Value As Integer)
            _Count = Value
            ' The width ends one pixel past the last box kept. For example, Value = 3 sets Width
            ' to qtbCode3.Left + qtbCode3.Width + 1, shows boxes 1 to 3 and hides boxes 4 to 10.
            Select Case Value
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
                ' Any value outside 1 to 10 falls back to 10 boxes, but the width is left as it
                ' was.
                Case Else
                    _Count = 10
            End Select

            On Error Resume Next
            If Value <= 0 OrElse Value > 10 Then
                _Count = 10
            End If
            For i As Int32 = 1 To _Count
                Dim tbName As String = "qtbCode" & i.ToString()
                If Me.Controls.ContainsKey(tbName) Then
                    Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    tb.Visible = True
                End If
            Next

            ' With all ten boxes visible there is nothing left to hide.
            If _Count = 10 Then Exit Property

            For i As Int32 = _Count + 1 To 10
                Dim tbName As String = "qtbCode" & i.ToString()
                If Me.Controls.ContainsKey(tbName) Then
                    Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    tb.Visible = False
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Empties all ten boxes, whatever Count is, so hidden boxes are cleared too.
    ''' </summary>
    Public Sub ClearField()
        On Error Resume Next
        Dim values(Count - 1) As String
        For i As Integer = 1 To 10
            Dim tbName As String = "qtbCode" & i.ToString()
            If Me.Controls.ContainsKey(tbName) Then
                Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                tb.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes values into the boxes in order, starting with qtbCode1.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ' Clears the boxes first, so boxes beyond the end of values end up empty rather than
        ' keeping old text.
        Me.ClearField()
        If values Is Nothing Then Exit Sub
        Try
            ' The loop is bounded by values.Length, not Count, so text can land in hidden boxes
            ' that GetValues will not return. Entries past the tenth find no box and are skipped.
            ' Any exception ends the loop silently.
            For i As Integer = 1 To values.Length
                Dim tbName As String = "qtbCode" & i.ToString()
                If Me.Controls.ContainsKey(tbName) Then
                    Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    Dim val As String = values(i - 1)
                    tb.Text = val
                    ' Numeric codes are formatted right after the text is set, the same way the
                    ' Validated handler formats typed input.
                    If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(tb)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This returns exactly Count entries: numeric codes in formatted form, other codes padded with
    ''' spaces to CurrCodeDef.Length when padvalues is True. Because of On Error Resume Next, an entry stays Nothing when
    ''' reading it fails.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        Dim ret(Count - 1) As String
        ' Only the first Count boxes are read, so text in hidden boxes is ignored.
        For i As Integer = 1 To Count
            Dim tbName As String = "qtbCode" & i.ToString()
            If Me.Controls.ContainsKey(tbName) Then
                Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                    ret(i - 1) = FormatNumericTextBox(tb)
                ElseIf padvalues Then
                    ret(i - 1) = CoreRoutines.GetFixedLengthString(tb.Text, Me.CurrCodeDef.Length, " "c, True)
                Else
                    ret(i - 1) = tb.Text
                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Filters keys typed into any of the ten boxes. It reads CurrCodeDef without a guard, so
    ''' CurrCodeDef needs to be assigned before keys reach the boxes.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
       qtbCode7.KeyPress, _
       qtbCode6.KeyPress, _
       qtbCode5.KeyPress, _
       qtbCode4.KeyPress, _
       qtbCode3.KeyPress, _
       qtbCode2.KeyPress, _
       qtbCode1.KeyPress, _
       qtbCode9.KeyPress, _
       qtbCode8.KeyPress, _
       qtbCode10.KeyPress

        ' Any type other than Alphanumeric, Numeric included, gets digits-only input.
        If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        ' Rejects every character outside "0" to "9" (codes 48 to 57). For example, "-" (45) and
        ' "." (46) are blocked.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (8) falls outside the digit range, so it is let through again here, or the
        ' user could not delete.
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry means a new code replaces the old one instead of being added
    ''' to it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       qtbCode7.Enter, _
       qtbCode6.Enter, _
       qtbCode5.Enter, _
       qtbCode4.Enter, _
       qtbCode3.Enter, _
       qtbCode2.Enter, _
       qtbCode1.Enter, _
       qtbCode10.Enter, _
       qtbCode8.Enter, _
       qtbCode9.Enter

        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If tb Is Nothing Then Exit Sub
        tb.SelectAll()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Declared WithEvents so the dialog's SetupData and ReturnData events reach the handlers
    ''' below. It is reassigned on each button click.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

    ''' <summary>
    ''' Copies the codes picked in the dialog back into the boxes, element 0 into qtbCode1. Count is
    ''' not checked, so up to ten boxes are filled. An error on one element is skipped and the loop
    ''' goes on.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Exit Sub
        For i As Integer = 0 To s.Length - 1
            Dim tbName As String = "qtbCode" & (i + 1).ToString()
            If Me.Controls.ContainsKey(tbName) Then
                Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                tb.Text = s(i)
                If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                    FormatNumericTextBox(tb)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the dialog the current codes: s is reallocated to Count entries and itemCount is set
    ''' to Count.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ReDim s(Count - 1)
        itemCount = Count
        For i As Integer = 1 To Count
            Dim tbName As String = "qtbCode" & i.ToString()
            If Me.Controls.ContainsKey(tbName) Then
                Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                    s(i - 1) = FormatNumericTextBox(tb)
                Else
                    ' Unlike GetValues, non-numeric codes are always padded to CurrCodeDef.Length
                    ' here.
                    s(i - 1) = CoreRoutines.GetFixedLengthString(tb.Text, Me.CurrCodeDef.Length, " "c, True)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' If loading the icon fails, the button keeps its designer image and text.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            btnPayCodeSelections.Image = (TELTANORGlobal.GetTELTANORIcon("icoPROPS16")).ToBitmap()
            btnPayCodeSelections.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Assigning a definition applies its alignment and MaxLength to the boxes right away.
    ''' </summary>
    Private _currCodeDef As MasterfileCodeDef
    Public Property CurrCodeDef() As MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As MasterfileCodeDef)
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property

    ''' <summary>
    ''' Only used as the data passed to the selector dialog when the button is clicked.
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
    ''' Assigning a selection type lays the boxes out again right away.
    ''' </summary>
    Private _currSelectionType As MasterfileCodeSelectionType
    Public Property CurrSelectionType() As MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As MasterfileCodeSelectionType)
            _currSelectionType = value
            ChangeSelectionType(value)
        End Set
    End Property

    ''' <summary>
    ''' Applies to all ten boxes, not just Count. If def is Nothing, reading def.Type throws, the
    ''' Try swallows it, and the boxes keep their settings.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As MasterfileCodeDef)
        Try
            For i As Int32 = 1 To 10
                Dim tbName As String = "qtbCode" & i.ToString()
                If Me.Controls.ContainsKey(tbName) Then
                    Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    With tb
                        ' Alphanumeric codes are aligned left and every other type right, like
                        ' numbers.
                        .TextAlign = CType(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right), HorizontalAlignment)
                        .ContentSpec = CType(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, TELTANOREnumerations.TELTANORTextSpec.Default, TELTANOREnumerations.TELTANORTextSpec.Default), TELTANOREnumerations.TELTANORTextSpec)
                        ' Limits typing to the defined code length, matching the padding length
                        ' used in GetValues.
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Formats the visible numeric boxes in one pass. It has event-handler arguments but is only
    ''' called directly, from the button click.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For i As Integer = 1 To Me.Count
            Dim tbName As String = "qtbCode" & i.ToString()
            If Me.Controls.ContainsKey(tbName) Then
                Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName), TELTANORSystem.GUI.Controls.TELTANORTextBox)

                FormatNumericTextBox(tb)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Formats a numeric code once focus leaves a box after validation succeeds.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qtbCode1.Validated, qtbCode2.Validated, qtbCode3.Validated, _
        qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, _
        qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, _
        qtbCode10.Validated

        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        FormatNumericTextBox(tb)

    End Sub

    ''' <summary>
    ''' Formats numeric boxes first, then opens a new selector each time. Any exception, including
    ''' one from a missing CurrCodeDef, is swallowed.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            If (Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric) Then FormatNumericTextBoxes(sender, e)
            ' CurrSortMode is converted by its underlying value into the dialog's own SortMode
            ' enum, so the two enums' values must line up.
            _SelectorForm = New frmMasterFileSelect("useevents", "dpo", Me.CurrDataTable, False, CType(Me.CurrSortMode, frmMasterFileSelect.SortMode))

            _SelectorForm.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so it is disposed only after ReturnData
            ' has had its chance to run.
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' qtbCode1 is never moved. Boxes 2 to Count are placed from x = 117 at y = 3. If a box name is
    ''' not found, Me.Controls returns Nothing and the loop stops there.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As MasterfileCodeSelectionType)
        Try
            Dim selNorm As New Size(333, 26)
            Dim selRange As New Size(378, 26)
            ' Normal spacing is 37 pixels per box. A range pair advances 78 (2 * 28 + 22), and the
            ' even box of a pair sits 39 past the pair's start.
            Dim selRangeXScaling = 28 + 9
            Dim textboxXScaling As Integer = selRangeXScaling + 2
            Dim xcount As Integer = 117
            Dim ycount As Integer = 3
            Dim selRangeStartX As Integer = xcount + 28
            Dim selRangeY As Integer = 7
            Dim selRangeXInc As Integer = 2 * 28 + 22
            Dim tbName As String = "qtbCode"
            Dim lblName As String = "lblRange_"

            Dim isRange As Boolean = selType = MasterfileCodeSelectionType.Range

            ' Range mode pairs the boxes (1,2), (3,4) and so on, with a label between each pair.
            ' It sets the size before the loop, while normal mode sets it after.
            If selType = MasterfileCodeSelectionType.Range Then
                Me.Size = selRange

                For i As Integer = 2 To Me.Count
                    Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName & i.ToString()), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If txtBox Is Nothing Then Exit For
                    ' Even boxes close a pair. For example, i = 2 gives x = 117 + 0 + 39 = 156,
                    ' and i = 4 gives 117 + 78 + 39 = 234. Label index i / 2 is exact because i is
                    ' even.
                    If i Mod 2 = 0 Then
                        txtBox.Location = New Point(xcount + ((CInt(i / 2) - 1) * selRangeXInc + (textboxXScaling)), ycount)
                        Dim index As Integer = i / 2
                        Dim lbl As String = lblName & index.ToString()
                        Dim rangeLabel As Label = Nothing
                        If Me.Controls.ContainsKey(lbl) Then
                            rangeLabel = DirectCast(Me.Controls(lbl), Label)
                            rangeLabel.Visible = isRange
                            rangeLabel.BringToFront()
                        Else
                            rangeLabel = New Label()
                            With rangeLabel
                                .Name = lbl
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font
                            End With
                            Me.Controls.Add(rangeLabel)
                            With rangeLabel
                                ' Labels are created only the first time, copying lblRange's text
                                ' and font, and are reused by name later. Index 1 sits at x = 145
                                ' and index 2 at x = 223, between the boxes of each pair.
                                Dim pointX As Integer = selRangeStartX + selRangeXInc * (index - 1)
                                .Location = New Point(pointX, selRangeY)
                                .Visible = isRange
                                .BringToFront()
                            End With
                        End If
                    Else
                        ' Odd boxes open a pair. For example, i = 3 gives x = 117 + 1 * 78 = 195,
                        ' and i = 5 gives 273.
                        txtBox.Location = New Point(xcount + (CInt((i - 1) / 2) * selRangeXInc), ycount)
                    End If
                    txtBox.BringToFront()
                Next
            Else
                ' Normal mode only hides labels that already exist. It never creates them.
                For i As Integer = 2 To Me.Count
                    Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.Controls(tbName & i.ToString()), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If txtBox Is Nothing Then Exit For
                    ' For example, i = 2 gives x = 117 + 37 = 154, and i = 3 gives 191.
                    txtBox.Location = New Point(xcount + ((i - 1) * selRangeXScaling), ycount)
                    If i Mod 2 = 0 Then
                        Dim index As Integer = i / 2
                        Dim lbl As String = lblName & index.ToString()
                        Dim rangeLabel As Label = Nothing
                        If Me.Controls.ContainsKey(lbl) Then
                            rangeLabel = DirectCast(Me.Controls(lbl), Label)
                            rangeLabel.Visible = isRange
                        End If
                    End If
                Next
                Me.Size = selNorm
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only read when the selector dialog is opened.
    ''' </summary>
    Private _currSortMode As MasterfileSortMode
    Public Property CurrSortMode() As MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property

#End Region

End Class
