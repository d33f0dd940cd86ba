' A user control for entering up to ten codes in text boxes named qtbCode1 to qtbCode10, shown
' either as a flat list or as from/to pairs separated by range labels. Count sets how many boxes
' are shown and used, CurrCodeDef sets their alignment, maximum length and numeric keystroke
' filtering, and CurrSelectionType lays them out. Callers fill the boxes with SetValues and read
' them with GetValues. The button opens a modal frmMasterFileSelect over CurrDataTable, which
' reads the current values through SetupData and writes picked codes back through ReturnData. Most
' members read CurrCodeDef.Type, so the definition is expected to be set before values are loaded
' or read.
Imports System.ComponentModel

Imports Microsoft.VisualBasic

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports System.Data
Public Class ucPayLocation
    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------
    '------------------------------
    'PRIVATE
    '------------------------------
    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------

    'Data Members

    Private _Count As Integer = 10             'Difined no of paycodes
    ''' <summary>
    ''' Handed to the selector form as its data source when the button is clicked; nothing else in
    ''' this control reads it.
    ''' </summary>
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    ''' <summary>
    ''' Type chooses numeric formatting or text padding for every box, and Length caps both typing
    ''' (MaxLength) and the padding width.
    ''' </summary>
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    ''' <summary>
    ''' Passed as the last argument to the selector form; nothing else here reads it.
    ''' </summary>
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

    'Selection Form

    Private WithEvents _SelectorForm As frmMasterFileSelect


    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------
    '------------------------------
    'PUBLIC
    '------------------------------
    '-----------------------------------------------------------------------------
    '----------------------------------------------------------------------------- 

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        With Me
            On Error Resume Next
            ' ClearField empties all ten boxes, not just the first Count.
            .ClearField()
        End With

    End Sub

    ''' <summary>
    ''' Setting Count resizes the control to end one pixel past the last used box, then shows boxes
    ''' 1 to Count and hides the rest.
    ''' </summary>
    <Category("Custom"),
     DefaultValue(10),
     Browsable(True)> _
Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)

            _Count = value

            ' For example, value 3 sets Width to qtbCode3.Left + qtbCode3.Width + 1. A value of 0
            ' or 12 leaves Width alone and sets _Count to 10.
            Select Case value
                Case Is = 1
                    Me.Width = qtbCode1.Left + qtbCode1.Width + 1
                Case Is = 2
                    Me.Width = qtbCode2.Left + qtbCode2.Width + 1
                Case Is = 3
                    Me.Width = qtbCode3.Left + qtbCode3.Width + 1
                Case Is = 4
                    Me.Width = qtbCode4.Left + qtbCode4.Width + 1
                Case Is = 5
                    Me.Width = qtbCode5.Left + qtbCode5.Width + 1
                Case Is = 6
                    Me.Width = qtbCode6.Left + qtbCode6.Width + 1
                Case Is = 7
                    Me.Width = qtbCode7.Left + qtbCode7.Width + 1
                Case Is = 8
                    Me.Width = qtbCode8.Left + qtbCode8.Width + 1
                Case Is = 9
                    Me.Width = qtbCode9.Left + qtbCode9.Width + 1
                Case Is = 10
                    Me.Width = qtbCode10.Left + qtbCode10.Width + 1
                Case Else
                    _Count = 10
            End Select

            With Me
                On Error Resume Next
                'Setup

                If value <= 0 OrElse value > 10 Then
                    _Count = 10
                End If

                ' Show boxes 1 through _Count, looked up by name so a missing box is skipped
                ' rather than raising an error.
                Dim c As Integer
                For c = 1 To _Count
                    Dim name As String = String.Concat("qtbCode", c.ToString())

                    If .Controls.ContainsKey(name) Then
                        Dim ctrl As TELTANORTextBox = DirectCast(.Controls(name), TELTANORTextBox)
                        ctrl.Visible = True
                    End If
                Next

                ' All ten boxes are already visible, so there is nothing to hide.
                If _Count = 10 Then
                    Return
                End If

                Dim s As Integer
                ' Hide the unused boxes; for Count 3 this hides qtbCode4 to qtbCode10.
                For s = _Count + 1 To 10
                    Dim name As String = String.Concat("qtbCode", s.ToString())

                    If .Controls.ContainsKey(name) Then
                        Dim ctrl As TELTANORTextBox = DirectCast(.Controls(name), TELTANORTextBox)
                        ctrl.Visible = False
                    End If
                Next

            End With
        End Set
    End Property

    '../Procedure to Clear field value
    Public Sub ClearField()
        With Me
            On Error Resume Next
            Dim s(Count - 1) As String
            ' Loops over all ten names, so boxes hidden by Count are emptied too.
            For m As Integer = 1 To 10
                Dim name As String = String.Concat("qtbCode", m.ToString())

                If .Controls.ContainsKey(name) Then
                    Dim ctrl As TELTANORTextBox = DirectCast(.Controls(name), TELTANORTextBox)
                    ctrl.Clear()
                End If
            Next m
        End With
    End Sub

    '../Procedure to Set Value to Control Array
    Public Sub SetValues(ByVal values() As String)

        ' Start from empty boxes so a shorter array does not leave earlier values behind. For
        ' example, loading two values after five clears boxes 3 to 5.
        ClearField()

        If values Is Nothing Then
            Return
        End If

        With Me
            Try
                ' Element m - 1 goes to qtbCode m. Entries beyond Count still land in hidden
                ' boxes, and entries past the tenth are skipped because no such key exists.
                For m As Integer = 1 To values.Length
                    Dim c As String = "qtbCode" + m.ToString()

                    If .Controls.ContainsKey(c) Then
                        Dim ctrl As TELTANORTextBox = DirectCast(.Controls(c), TELTANORTextBox)
                        Dim v As String = values(m - 1)

                        ctrl.Text = v

                        ' Numeric codes are passed through FormatNumericTextBox right after the
                        ' text is set, so the box shows the formatted form.
                        If (Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric) Then
                            Call FormatNumericTextBox(ctrl)
                        End If

                    End If
                Next m
            Catch ex As Exception

            End Try
        End With
    End Sub

    '../Procedure to Get Value to Control Array
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        With Me
            On Error Resume Next
            ' The result always has Count slots, even when boxes are blank. For Count 3, indexes 0
            ' to 2 come from qtbCode1 to qtbCode3.
            Dim s(Count - 1) As String

            For m As Integer = 1 To Count
                Dim c As String = "qtbCode" & m.ToString
                If .Controls.ContainsKey(c) Then
                    Dim ctrl As TELTANORTextBox = CType(.Controls(c), TELTANORTextBox)

                    Select Case CurrCodeDef.Type
                        Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                            ' For numeric codes the slot takes whatever FormatNumericTextBox
                            ' returns for the box; padvalues has no effect on them.
                            s(m - 1) = FormatNumericTextBox(ctrl)
                        Case Else
                            ' When padvalues is True, alphanumeric codes are padded with spaces to
                            ' CurrCodeDef.Length, so callers get fixed-width values.
                            If padvalues Then
                                s(m - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ctrl.Text, CurrCodeDef.Length, " "c, True)
                            Else
                                s(m - 1) = ctrl.Text
                            End If
                    End Select

                End If
            Next m

            ' Return sits inside the Resume Next block, so an error in one box leaves that slot
            ' Nothing but still returns the array.
            Return s

        End With

    End Function

    '../Event Control TextBox Key Press if numeric onli allow numeric value
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode10.KeyPress, qtbCode9.KeyPress, _
            qtbCode8.KeyPress, qtbCode7.KeyPress, qtbCode6.KeyPress, qtbCode5.KeyPress, qtbCode4.KeyPress, qtbCode3.KeyPress, qtbCode2.KeyPress, qtbCode1.KeyPress

        ' Only alphanumeric definitions skip the filter; any other type gets the digits-only check
        ' below.
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub

        ' Any character outside ASCII 48 to 57 ('0' to '9') is marked handled and never reaches
        ' the box.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        ' Backspace (8) is re-allowed after the digit check, so this test must stay after the one
        ' above.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode10.Enter, qtbCode9.Enter, _
        qtbCode8.Enter, qtbCode7.Enter, qtbCode6.Enter, qtbCode5.Enter, qtbCode4.Enter, qtbCode3.Enter, qtbCode2.Enter, qtbCode1.Enter

        Dim ctrl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If (ctrl Is Nothing) Then Return

        ' Selecting all text on entry makes typing replace the old code instead of appending to
        ' it.
        ctrl.SelectAll()
    End Sub

    '../Event Control the return of value from Selector Form
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        With Me
            On Error Resume Next

            ' A Nothing result leaves the boxes untouched, while an array replaces box by box.
            If s Is Nothing Then Exit Sub

            ' Entry i goes to qtbCode(i + 1), and this loop is not limited by Count. Entries
            ' beyond the returned length keep their current text.
            For i As Integer = 0 To s.Length - 1
                Dim c As String = "qtbCode" & (i + 1).ToString

                If .Controls.ContainsKey(c) Then
                    Dim ctrl As TELTANORTextBox = CType(.Controls(c), TELTANORTextBox)


                    ctrl.Text = s(i)

                    Select Case CurrCodeDef.Type
                        Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                            Call FormatNumericTextBox(ctrl)
                        Case Else

                    End Select
                End If
            Next i
        End With
    End Sub

    '../Event Control the setup of data for selector form
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        With Me
            On Error Resume Next
            ' The selector passes its array ByRef; it is re-sized here to Count slots, and
            ' itemCount tells the selector how many to expect.
            ReDim s(Count - 1)

            itemCount = Count

            For i As Integer = 1 To Count
                Dim c As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(c) Then
                    Dim ctrl As TELTANORTextBox = CType(.Controls(c), TELTANORTextBox)
                    Select Case CurrCodeDef.Type
                        Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                            s(i - 1) = FormatNumericTextBox(ctrl)
                        Case Else
                            ' Unlike GetValues, alphanumeric values are always padded to
                            ' CurrCodeDef.Length here.
                            s(i - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ctrl.Text, CurrCodeDef.Length, " "c, True)
                    End Select
                End If
            Next i
        End With
    End Sub

    '../Event Control the change of Image icon
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            Try
                ' Replaces the button caption with a 16-pixel icon; if loading the icon fails, the
                ' Catch leaves the designer caption in place.
                .btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
                .btnPayCodeSelections.Text = ""
            Catch ex As Exception

            End Try
        End With
    End Sub

    '-----------------------------------------------------------------------------
    'PUBLIC PROPERTIES
    '-----------------------------------------------------------------------------

    '../Property of current code definition
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value

            ' Assigning a definition immediately restyles all ten boxes, so alignment and
            ' MaxLength follow every change.
            EnforceDataDefinition(value)
        End Set
    End Property

    '../Property of current DataTable
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

    '../Property of current selection type
    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value

            ' The setter relays out the boxes right away. Because that replaces the control's
            ' Size, it overrides any Width set earlier by Count.
            ChangeSelectionType(value)
        End Set
    End Property

    ''' <summary>
    ''' Applies the definition to all ten boxes regardless of Count: alphanumeric codes align left,
    ''' and every other type aligns right.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        With Me
            Try
                For i As Integer = 1 To 10
                    Dim c As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(c) Then
                        Dim ctrl As TELTANORTextBox = CType(.Controls(c), TELTANORTextBox)

                        With ctrl
                            .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                            .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AsigValidation, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AsigValidation)
                            ' MaxLength equals the code length, so with a length of 4 no more than
                            ' four characters can be typed.
                            .MaxLength = def.Length
                        End With

                    End If
                Next i
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Formats only the first Count boxes, and only for numeric definitions. It matches the
    ''' EventHandler signature but is called directly from the button click.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            On Error Resume Next
            If .CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Return

            For i As Integer = 1 To .Count
                Dim c As String = "qtbCode" & i.ToString

                If .Controls.ContainsKey(c) Then
                    Dim ctrl As TELTANORTextBox = CType(.Controls(c), TELTANORTextBox)
                    FormatNumericTextBox(ctrl)
                End If

            Next i
        End With
    End Sub

    ''' <summary>
    ''' A single handler for all ten boxes; when a numeric box loses focus after validation, its
    ''' text is reformatted.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode10.Validated, qtbCode9.Validated, _
         qtbCode8.Validated, qtbCode7.Validated, qtbCode6.Validated, qtbCode5.Validated, qtbCode4.Validated, qtbCode3.Validated, qtbCode2.Validated, qtbCode1.Validated
        With Me
            On Error Resume Next
            Select Case .CurrCodeDef.Type
                Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric

                    Dim ctrl As TELTANORTextBox = CType(sender, TELTANORTextBox)
                    Call FormatNumericTextBox(ctrl)

                Case Else

            End Select
        End With
    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        With Me
            Try
                ' Numeric boxes are formatted before the selector is opened.
                If .CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    .FormatNumericTextBoxes(sender, e)
                End If

                ' A new selector is built on every click. Assigning it to the WithEvents field
                ' attaches SetupData and ReturnData to that instance.
                _SelectorForm = New frmMasterFileSelect("useevents", "payloc", _
                                                        .CurrDataTable, False, .CurrSortMode)
                ' ShowDialog blocks until the selector closes, so any ReturnData writes are
                ' finished before Dispose releases the form.
                _SelectorForm.ShowDialog()
                _SelectorForm.Dispose()
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Lays out boxes 2 to Count as a single row or as from/to pairs with a range label in each
    ''' pair. qtbCode1 is never moved, and all errors are swallowed.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)

        'NOTE: THIS CONTROL DIFFER FROM OTHER MASTERFILE SELECTOR FOR HAS NO HEADER LABEL
        With Me
            Try
                ' The range layout is 17 pixels wider than the single layout; the height stays 26.
                Dim ucSingleSize As System.Drawing.Size = New Size(500, 26)
                Dim ucDualSize As System.Drawing.Size = New Size(517, 26)

                ' Layout constants: boxes are 30 wide, single-mode pitch is 39, a pair's second
                ' box sits 41 past its pair start, and pairs repeat every 82.
                Dim tWidth As Integer = 30
                Dim posStartX As Integer = tWidth + 9
                Dim tSpacing2 As Integer = posStartX + 2

                Dim tStartX As Integer = 117 'Start Position of First Textbox
                Dim tStartY As Integer = 3
                ' Range labels start at 147, right where the first box (117 to 147) ends.
                Dim lblStartX As Integer = tStartX + tWidth  'Range label Positon

                Dim lblStartY As Integer = 7

                Dim txtPitch As Integer = (2 * tWidth) + 22


                'Control Properties
                Dim CtrlName As String = "qtbCode"
                Dim CtrlNameLbl As String = "lblRange_"
                Dim blnShow As Boolean = CBool(selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range)


                Dim i As Integer
                If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                    .Size = ucDualSize


                    ' Boxes are looked up with the control collection's name indexer, which yields
                    ' Nothing for a missing name.
                    For i = 2 To .Count

                        Dim ctrl As TELTANORTextBox = CType(.Controls(CtrlName + i.ToString), TELTANORTextBox)

                        ' Layout stops at the first missing box, so any boxes after it are not
                        ' moved.
                        If ctrl Is Nothing Then Exit For

                        Dim ctrlLbl As Label

                        Dim intLblCnt As Integer
                        Dim strLblKey As String

                        If i Mod 2 = 0 Then
                            With ctrl
                                ' Even boxes end a pair. For example, i = 2 goes to 117 + 0 + 41 =
                                ' 158, and i = 4 goes to 117 + 82 + 41 = 240.
                                .Location = New Point(tStartX + (((CInt(i / 2) - 1) * txtPitch) + tSpacing2), tStartY)
                            End With

                            intLblCnt = CInt(i / 2)
                            strLblKey = CtrlNameLbl + intLblCnt.ToString


                            ctrlLbl = Nothing

                            ' Label k belongs to pair k. It is reused if an earlier call created
                            ' it, and otherwise copied from lblRange and placed at 147 + 82 × (k −
                            ' 1), so label 2 sits at 229.
                            If .Controls.ContainsKey(strLblKey) Then
                                ctrlLbl = CType(.Controls(strLblKey), Label)
                                ctrlLbl.Visible = blnShow
                                ctrlLbl.BringToFront()
                            Else

                                ctrlLbl = New Label
                                With ctrlLbl
                                    .Name = strLblKey
                                    .Text = lblRange.Text
                                    .Font = lblRange.Font
                                End With
                                .Controls.Add(ctrlLbl)


                                With ctrlLbl
                                    Dim tPosX As Integer = lblStartX + (txtPitch * (intLblCnt - 1))
                                    .Location = New Point(tPosX, lblStartY)
                                    .Visible = blnShow
                                    .BringToFront()
                                End With

                            End If
                        Else
                            With ctrl
                                ' Odd boxes start a pair. For example, i = 3 goes to 117 + 1 × 82
                                ' = 199, and i = 5 goes to 281.
                                .Location = New Point(tStartX + (CInt((i - 1) / 2) * txtPitch), tStartY)
                            End With
                        End If
                        'Bring all control to front (in case of overlapping)
                        ctrl.BringToFront()
                    Next i
                Else
                    'Set Single Form

                    For i = 2 To .Count

                        Dim ctrl As TELTANORTextBox = CType(.Controls(CtrlName + i.ToString), TELTANORTextBox)

                        If ctrl Is Nothing Then Exit For

                        With ctrl
                            ' In single mode, boxes sit 39 apart: i = 2 goes to 156 and i = 3 goes
                            ' to 195.
                            .Location = New Point(tStartX + ((i - 1) * posStartX), tStartY)
                        End With

                        If i Mod 2 = 0 Then
                            'set visibility for range labels
                            Dim ctrlLbl As Label

                            Dim intLblCnt As Integer = CInt(i / 2)
                            Dim strLblKey As String = CtrlNameLbl + intLblCnt.ToString

                            ctrlLbl = Nothing
                            ' In single mode existing range labels are hidden, and missing ones
                            ' are not created.
                            If .Controls.ContainsKey(strLblKey) Then
                                ctrlLbl = CType(.Controls(strLblKey), Label)
                                ctrlLbl.Visible = blnShow
                            End If
                        End If
                    Next i

                    ' Setting Size after the loop overrides any Width chosen earlier by the Count
                    ' setter.
                    .Size = ucSingleSize
                End If

            Catch ex As Exception
            End Try
        End With

    End Sub

    '../Property of current sort mode
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            ' Stored only; the value takes effect the next time the selector form is opened.
            _currSortMode = value
        End Set
    End Property
End Class
