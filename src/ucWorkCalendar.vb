' Edits a list of one to ten master-file codes held in text boxes named qtbCode1 to qtbCode10,
' each reached by building its name and looking it up in Me.Controls. CurrCodeDef sets the
' alignment and maximum length of every box, and its Type decides whether keystrokes are limited
' to digits and whether values pass through modGlobal.FormatNumericTextBox when written, validated
' or read. Count decides how many boxes are shown and read. CurrSelectionType lays out boxes 2
' onward either in one row or as from/to pairs with range labels between them. The button opens
' frmMasterFileSelect modally, which pulls the current codes through SetupData and pushes the
' chosen codes back through ReturnData.
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.QSSNetBase
Imports QSSSystem.GUI.Controls
Imports TELNEZA.frmEmployeeAdvancedSearchEx
''' <summary>
''' ucWorkCalendar
''' </summary>
Public Class ucWorkCalendar
    ''' <summary>
    ''' Declared WithEvents so that the SetupData and ReturnData handlers below attach to whatever
    ''' instance the button click assigns here.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' The Count setter keeps this between 1 and 10; any other value resets it to 10.
    ''' </summary>
    Private _Count As Int32 = 10

#Region "Contructors"
    ''' <summary>
    ''' Public constructor
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Errors from here on are skipped, so a failure while clearing cannot stop construction.
        On Error Resume Next

        ' Empties all ten boxes, whatever Count is.
        Me.ClearField()
    End Sub

#End Region

#Region "Public properties"
    <System.ComponentModel.Browsable(True)> _
 <System.ComponentModel.Category("Custom")> _
 <System.ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The field is stored first and may be overwritten to 10 below when the value is out
            ' of range.
            _Count = value

            '' Dynamically order this ucControls
            Select Case value
                ' The control is narrowed to the right edge of the last visible box plus one
                ' pixel; for example, Count = 3 gives a width of qtbCode3.Left + qtbCode3.Width +
                ' 1. Out-of-range values leave the width unchanged. A later CurrSelectionType
                ' change sets Me.Size and replaces this width.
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
                    _Count = 10
            End Select

            On Error Resume Next

            ' For example, Count = 0 or 11 ends up as 10 with every box visible.
            If Value <= 0 OrElse Value > 10 Then
                _Count = 10
            End If

            ' Shows boxes 1 to _Count, then hides the rest, so raising Count again brings back
            ' boxes that were hidden earlier.
            For counter As Integer = 1 To _Count
                Dim ControlName As String = "qtbCode" & counter.ToString
                If Me.Controls.ContainsKey(ControlName) Then
                    Dim qtbCode As QSSTextBox = Me.Controls(ControlName)
                    qtbCode.Visible = True
                End If
            Next

            If _Count = 10 Then
                Exit Property
            End If

            For counter As Integer = _Count + 1 To 10
                Dim ControlName As String = "qtbCode" & counter.ToString

                If Me.Controls.ContainsKey(ControlName) Then
                    Dim qtbCode As QSSTextBox = Me.Controls(ControlName)
                    qtbCode.Visible = False
                End If
            Next
        End Set
    End Property

#End Region

#Region "Public methods"
    Public Sub ClearField()
        On Error Resume Next
        ' Clears boxes beyond Count as well, so hidden boxes never keep stale text.
        Dim values(Count - 1) As String

        For counter As Integer = 1 To 10
            Dim ControlName As String = "qtbCode" & counter.ToString
            If Me.Controls.ContainsKey(ControlName) Then
                Dim qtbCode As QSSTextBox = Me.Controls(ControlName)
                qtbCode.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes values(0) into qtbCode1 and so on, starting from cleared boxes. Entries past the
    ''' tenth have no box and are skipped. Entries past Count are still written into hidden boxes,
    ''' where GetValues will not read them.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        Me.ClearField()

        If values Is Nothing Then
            Exit Sub
        End If

        Try
            ' Any exception ends the loop silently, so boxes after the failing one stay empty.
            For counter As Integer = 1 To values.Length
                Dim ControlName As String = "qtbCode" & counter.ToString

                If Me.Controls.ContainsKey(ControlName) Then
                    Dim qtbCode As QSSTextBox = Me.Controls(ControlName)
                    Dim value As String = values(counter - 1)

                    qtbCode.Text = value

                    ' CurrCodeDef is a structure: unset, it reads as Numeric and does not throw, so
                    ' every value is written and zero-filled to the box's MaxLength.
                    If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                        modGlobal.FormatNumericTextBox(qtbCode)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns exactly Count entries, one per visible box, even when SetValues wrote more. With
    ''' errors resumed, a box that cannot be read leaves its entry as Nothing.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next

        Dim result(Count - 1) As String

        For counter As Integer = 1 To Count
            Dim ControlName As String = "qtbCode" & counter.ToString

            If Me.Controls.ContainsKey(ControlName) Then
                Dim qtbCode As QSSTextBox = Me.Controls(ControlName)

                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        ' For numeric codes the array receives the formatted text returned by
                        ' FormatNumericTextBox, whatever padvalues is.
                        result(counter - 1) = modGlobal.FormatNumericTextBox(qtbCode)
                    Else
                        ' When padvalues is True, alphanumeric codes go through GetFixedLengthString with
                        ' CurrCodeDef.Length and a space fill. Numeric codes take the result of
                        ' FormatNumericTextBox.
                        If padvalues Then
                            result(counter - 1) = CoreRoutines.GetFixedLengthString(qtbCode.Text, CurrCodeDef.Length, " "c, True)
                        Else
                            result(counter - 1) = qtbCode.Text
                        End If
                    End If
                End With
            End If
        Next
        Return result
    End Function
#End Region

#Region "Event handlers"
    ''' <summary>
    ''' For every type except Alphanumeric, only the digits 0 to 9 (character codes 48 to 57) and
    ''' Backspace (8) get through. For example, '-' (45) and Enter (13) are marked handled and
    ''' dropped.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode10.KeyPress, qtbCode9.KeyPress, qtbCode8.KeyPress, qtbCode7.KeyPress, qtbCode6.KeyPress, qtbCode5.KeyPress, qtbCode4.KeyPress, qtbCode3.KeyPress, qtbCode2.KeyPress, qtbCode1.KeyPress
        If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub

        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbCode10.Enter, qtbCode9.Enter, qtbCode8.Enter, qtbCode7.Enter, qtbCode6.Enter, qtbCode5.Enter, qtbCode4.Enter, qtbCode3.Enter, qtbCode2.Enter, qtbCode1.Enter
        Dim qtb As QSSTextBox = TryCast(sender, QSSTextBox)

        If qtb Is Nothing Then Exit Sub

        ' Selecting the whole text on entry lets the next keystroke replace the code instead of
        ' appending to it.
        qtb.SelectAll()
    End Sub

    ''' <summary>
    ''' The selector's array maps by position: s(0) goes to qtbCode1. Entries past the tenth are
    ''' ignored, and entries past Count land in hidden boxes.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next

        If s Is Nothing Then Exit Sub

        For counter As Integer = 0 To s.Length - 1
            Dim ControlName As String = "qtbCode" & (counter + 1).ToString

            If Me.Controls.ContainsKey(ControlName) Then
                Dim qtbCode As QSSTextBox = Me.Controls(ControlName)

                qtbCode.Text = s(counter)

                If (Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric) Then
                    Call modGlobal.FormatNumericTextBox(qtbCode)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Setup data on Selector form
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next

        ' Both ByRef arguments go back to the selector: s is resized to Count entries and
        ' itemCount is set to the same number.
        ReDim s(Count - 1)
        itemCount = Count

        For counter As Integer = 1 To Count
            Dim ControlName As String = "qtbCode" & counter.ToString

            If Me.Controls.ContainsKey(ControlName) Then
                Dim qtbCode As QSSTextBox = Me.Controls(ControlName)
                With CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        s(counter - 1) = modGlobal.FormatNumericTextBox(qtbCode)
                    Else
                        ' Alphanumeric codes are always space-padded to CurrCodeDef.Length here,
                        ' matching GetValues with padvalues left True.
                        s(counter - 1) = CoreRoutines.GetFixedLengthString(qtbCode.Text, CurrCodeDef.Length, " "c, True)
                    End If
                End With
            End If
        Next
    End Sub

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The button's caption is cleared so that only the icon shows. If loading the icon
            ' fails, the error is swallowed and the designer text stays.
            Me.btnPayCodeSelections.Image = QSSGlobal.GetQSSIcon("icoPROPS16").ToBitmap
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Code Definition "
    Private _currCodeDef As MasterfileCodeDef
    Private _currDataTable As DataTable

    ''' <summary>
    ''' Assigning this immediately reapplies alignment and MaxLength to all ten boxes. The other
    ''' methods read Type at each call, so it should be set before values are written.
    ''' </summary>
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
    ''' Only stored here; the button passes it to the selector form as its data.
    ''' </summary>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

    Private _currSelectionType As MasterfileCodeSelectionType

    ''' <summary>
    ''' Selection Type
    ''' </summary>
    Public Property CurrSelectionType() As MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As MasterfileCodeSelectionType)
            _currSelectionType = value
            ' Each assignment re-runs the layout, even when the value does not change.
            Call ChangeSelectionType(value)
        End Set
    End Property

    Private Sub EnforceDataDefinition(ByVal def As MasterfileCodeDef)
        Try
            For counter As Integer = 1 To 10
                Dim ControlName As String = "qtbCode" & counter.ToString
                Dim TheControl As QSSTextBox

                If Me.Controls.ContainsKey(ControlName) Then
                    TheControl = Me.Controls(ControlName)

                    With TheControl
                        '' Setup textAlignment
                        .TextAlign = IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)

                        '' Setup content specification
                        .ContentSpec = IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, QSSEnumerations.QSSTextSpec.None, QSSEnumerations.QSSTextSpec.None)

                        '' Setup max length
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Format numeric textboxes
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For counter As Integer = 1 To Me.Count
            Dim ControlName As String = "qtbCode" & counter.ToString
            If Me.Controls.ContainsKey(ControlName) Then
                Dim qtbCode As QSSTextBox = Me.Controls(ControlName)
                Call modGlobal.FormatNumericTextBox(qtbCode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all ten boxes, and sender is the box being left. Numeric codes are
    ''' reformatted once the edit is accepted.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbCode10.Validated, qtbCode9.Validated, qtbCode8.Validated, qtbCode7.Validated, qtbCode6.Validated, qtbCode5.Validated, qtbCode4.Validated, qtbCode3.Validated, qtbCode2.Validated, qtbCode1.Validated
        Dim qtb As QSSTextBox

        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub

        qtb = sender
        Call modGlobal.FormatNumericTextBox(qtb)
    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                Call FormatNumericTextBoxes(sender, e)
            End If

            ' Assigning a new form to the WithEvents field hooks up its events. ShowDialog blocks
            ' until the selector closes, and any SetupData and ReturnData handlers run during that
            ' time.
            _SelectorForm = New frmMasterFileSelect("useevents", "workcalendar", Me.CurrDataTable, False, Me.CurrSortMode)

            _SelectorForm.ShowDialog()
            ' Disposed as soon as the dialog returns; the field keeps referring to it until the
            ' next click replaces it.
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Change selection type
    ''' </summary>
    ''' <param name="selType">Single or range selection</param>
    Private Sub ChangeSelectionType(ByVal selType As MasterfileCodeSelectionType)
        Try
            ' Range layout uses 517 by 26 pixels, single layout 500 by 26. Derived steps:
            ' controlOffsetStep 39, controlXStep 41, rangeXStep 82, and the first label x 147.
            Dim newUCSize As New Size(500, 26)
            Dim recordListSize As New Size(517, 26)

            Dim lblRangeLeft As Integer = 117
            Dim lblRangeTop As Integer = 7
            Dim lblRangeXStep As Integer = 30
            Dim controlOffsetStep As Integer = lblRangeXStep + 9
            Dim controlXStep As Integer = controlOffsetStep + 2
            Dim controlTop As Integer = 3
            Dim lblRangeStartX As Integer = lblRangeLeft + lblRangeXStep
            Dim rangeXStep As Integer = 2 * lblRangeXStep + 22
            Dim lblRangeControlNameBase = "lblRange_"
            Dim controlNameBase = "qtbCode"
            Dim useRange As Boolean = (selType = MasterfileCodeSelectionType.Range)

            ' Only boxes 2 to Count move; qtbCode1 stays at its designer position, and boxes
            ' beyond Count keep wherever they were last placed.
            If selType = MasterfileCodeSelectionType.Range Then
                Me.Size = recordListSize

                For counter As Integer = 2 To Me.Count
                    ' The ControlCollection string indexer returns Nothing for a missing name, so
                    ' a gap in the numbering ends the layout through the jump to Ex.
                    Dim txtCode As QSSTextBox = Me.Controls(controlNameBase & counter.ToString)

                    If txtCode Is Nothing Then GoTo ex

                    If counter Mod 2 = 0 Then
                        With txtCode
                            ' Even boxes end a pair: x = 117 + (counter/2 - 1) * 82 + 41. For
                            ' example, box 2 goes to 158 and box 4 to 240.
                            .Location = New Point(lblRangeLeft + ((CInt(counter / 2) - 1) * rangeXStep + controlXStep), controlTop)
                        End With

                        Dim index As Integer = counter / 2
                        Dim ControlName As String = lblRangeControlNameBase & index.ToString
                        Dim lblRangeControl As Windows.Forms.Label = Nothing

                        If Me.Controls.ContainsKey(ControlName) Then
                            lblRangeControl = Me.Controls(ControlName)

                            lblRangeControl.Visible = useRange
                            lblRangeControl.BringToFront()
                        Else
                            ' The first range layout creates lblRange_n by copying the text and
                            ' font of lblRange. Later runs find it by name and only toggle its
                            ' visibility.
                            lblRangeControl = New Label

                            With lblRangeControl
                                .Name = ControlName
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With

                            Me.Controls.Add(lblRangeControl)
                            ' Label n sits at 147 + 82 * (n - 1), y 7. For example, label 1 is at
                            ' 147, between box 1 and box 2 at 158, and label 2 is at 229, between
                            ' box 3 at 199 and box 4 at 240.
                            Dim lblRangePosX As Integer = lblRangeStartX + (rangeXStep * (index - 1))

                            With lblRangeControl
                                .Location = New Point(lblRangePosX, lblRangeTop)
                                .Visible = useRange
                                .BringToFront()
                            End With
                        End If
                    Else
                        With txtCode
                            ' Odd boxes start a pair: x = 117 + ((counter - 1) / 2) * 82. For
                            ' example, box 3 goes to 199 and box 5 to 281.
                            .Location = New Point(lblRangeLeft + CInt((counter - 1) / 2) * rangeXStep, controlTop)
                        End With
                    End If

                    txtCode.BringToFront()
                Next
            Else
                '' Single

                For counter As Integer = 2 To Me.Count
                    Dim txtCode As QSSTextBox = Me.Controls(controlNameBase & counter.ToString)
                    If txtCode Is Nothing Then Exit For

                    '' Set's position 
                    With txtCode
                        ' Single layout spaces boxes 39 pixels apart: box 2 at 156, box 3 at 195,
                        ' box 4 at 234.
                        .Location = New Point(lblRangeLeft + ((counter - 1) * controlOffsetStep), controlTop)
                    End With

                    ' Range labels created earlier are kept but hidden, since useRange is False
                    ' here.
                    If counter Mod 2 = 0 Then
                        'Try to get label range control
                        Dim ControlName As String = lblRangeControlNameBase & CInt(counter / 2).ToString
                        Dim lblRangeControl As Windows.Forms.Label = Nothing

                        If Me.Controls.ContainsKey(ControlName) Then
                            lblRangeControl = Me.Controls(ControlName)
                            lblRangeControl.Visible = useRange
                        End If
                    End If
                Next

                ' This size replaces any width the Count setter computed earlier.
                Me.Size = newUCSize
            End If
Ex:
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passed unchanged to the selector form when the button is clicked.
    ''' </summary>
    Public Property CurrSortMode As MasterfileSortMode
#End Region
End Class
