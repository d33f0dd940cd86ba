' Lets the user enter up to ten codes in a row of text boxes named qtbCode1 to qtbCode10, either
' by typing them or by picking them in a frmMasterFileSelect dialog. CurrCodeDef sets how every
' box behaves: its Length caps typing and pads returned text, and a Numeric type filters keys to
' digits and reformats the boxes. Count shows only the first Count boxes and sets the size of the
' arrays handed out by GetValues and the dialog's SetupData event. CurrSelectionType lays the
' boxes out as an evenly spaced list or as from/to pairs separated by range labels. Errors are
' swallowed by On Error Resume Next or empty Catch blocks, so a failure shows up only as a missing
' effect.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls

Public Class ucLeaveGroups

#Region "Private Constant"
#End Region

#Region "Private variables"

    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers below are attached to each new
    ''' dialog assigned here in the button click.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Defaults to all ten boxes; the Count setter keeps it within 1 to 10.
    ''' </summary>
    Private _Count As Integer = 10
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

#End Region

    ''' <summary>
    ''' Empties every box once the designer controls exist; On Error Resume Next lets construction
    ''' continue if clearing fails.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        On Error Resume Next
        ClearField()

    End Sub

#Region "Public properties"

    <System.ComponentModel.DefaultValue(10)> _
    <System.ComponentModel.Category("Custom")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(value As Integer)
            _Count = value
            ' Width is trimmed to end one pixel past the right edge of the last shown box, using
            ' that box's current position. CurrSelectionType's layout sets Me.Size and overrides
            ' this width, so the later of the two calls decides the width. An out-of-range value
            ' falls back to 10 without changing the width.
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
                    _Count = 10
            End Select

            Dim i As Integer, CtrlName As String
            Dim Ctrl As TELTANORTextBox

            On Error Resume Next
            ' Repeats the range check so that zero, negatives and values above 10 all show ten
            ' boxes; for example, value 4 shows qtbCode1 to 4 and the loop below hides 5 to 10.
            If value <= 0 Or value > 10 Then _Count = 10
            For i = 1 To _Count
                CtrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(CtrlName) = True Then
                    Ctrl = Me.Controls(CtrlName)
                    Ctrl.Visible = True
                End If
            Next

            'Disable extra controls and hide them from sight
            If _Count = 10 Then Exit Property
            For i = _Count + 1 To 10
                CtrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(CtrlName) = True Then
                    Ctrl = Me.Controls(CtrlName)
                    Ctrl.Visible = False
                End If
            Next

        End Set
    End Property

#End Region

#Region "Public functions"

    ''' <summary>
    ''' Clears all ten boxes, not just the first Count, so hidden boxes keep no old text either.
    ''' </summary>
    Public Sub ClearField()
        Dim Ctrl As TELTANORTextBox
        Dim i As Integer, s() As String
        Dim CtrlName As String

        On Error Resume Next
        ReDim s(0 To Count - 1)
        For i = 1 To 10
            CtrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(CtrlName) = True Then
                Ctrl = Me.Controls(CtrlName)
                Ctrl.Clear()
            End If
        Next
    End Sub

    Public Sub SetValues(values() As String)
        Dim i As Integer, CtrlName As String
        Dim Ctrl As TELTANORTextBox, s As String

        ' Clearing first leaves boxes beyond the supplied array empty instead of holding old
        ' values; entries past the tenth have no box and are skipped by the ContainsKey check.
        ClearField()
        If values Is Nothing Then Exit Sub

        Try
            For i = 1 To values.Length

                CtrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(CtrlName) = True Then
                    Ctrl = Me.Controls(CtrlName)
                    s = values(i - 1)
                    Ctrl.Text = s
                    'do formatting of the control
                    If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        ' Numeric codes are reformatted right after being set, so the box shows
                        ' them in the same form as after validation.
                        FormatNumericTextBox(Ctrl)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns exactly Count entries, one per shown box in box order; a numeric code is whatever
    ''' FormatNumericTextBox returns for its box.
    ''' </summary>
    Public Function GetValues(Optional padvalues As Boolean = True) As String()
        Dim i As Integer, s(), CtrlName As String
        Dim Ctrl As TELTANORTextBox

        On Error Resume Next
        ReDim s(0 To Count - 1)
        For i = 1 To Count
            CtrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(CtrlName) = True Then
                Ctrl = Me.Controls(CtrlName)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(Ctrl)
                    Else
                        ' Alphanumeric codes are returned fixed to the definition's Length with
                        ' spaces when padvalues is set, so callers get uniform-width strings.
                        If padvalues Then
                            s(i - 1) = CoreRoutines.GetFixedLengthString(Ctrl.Text, .Length, " "c, True)
                        Else
                            s(i - 1) = Ctrl.Text
                        End If
                    End If
                End With
            End If
        Next
        Return s
    End Function

#End Region

#Region "Private functions"

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        qtbCode1.KeyPress, _
        qtbCode2.KeyPress, _
        qtbCode3.KeyPress, _
        qtbCode4.KeyPress, _
        qtbCode5.KeyPress, _
        qtbCode6.KeyPress, _
        qtbCode7.KeyPress, _
        qtbCode8.KeyPress, _
        qtbCode9.KeyPress, _
        qtbCode10.KeyPress

        ' Only Alphanumeric definitions allow every key; any other type gets the digit filter
        ' below. That filter accepts ASCII 48 to 57, the digits 0 to 9, so 'a' (97) is blocked and
        ' '7' (55) passes. Backspace (8) is first rejected by the range test and then allowed
        ' again by the next line, so the order of the two checks matters.
        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub

        'numeric
        'only numeric keys can be pressed
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True

        'backspace was pressed
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles _
        qtbCode1.Enter, _
        qtbCode2.Enter, _
        qtbCode3.Enter, _
        qtbCode4.Enter, _
        qtbCode5.Enter, _
        qtbCode6.Enter, _
        qtbCode7.Enter, _
        qtbCode8.Enter, _
        qtbCode9.Enter, _
        qtbCode10.Enter

        'select all of the textbox
        Dim Ctrl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If Ctrl Is Nothing Then Exit Sub
        ' Selecting all of the text on entry lets a typed code replace the old one instead of
        ' being inserted into it.
        Ctrl.SelectAll()

    End Sub

    ''' <summary>
    ''' Receives the codes chosen in the dialog and writes s(0) into qtbCode1, s(1) into qtbCode2
    ''' and so on. Unlike SetValues, it does not clear first, so boxes beyond s.Length keep their
    ''' previous text, and entries past the tenth are ignored.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData
        Dim i As Integer, CtrlName As String
        Dim Ctrl As TELTANORTextBox

        On Error Resume Next
        If s Is Nothing Then Exit Sub
        For i = 0 To s.Length - 1
            CtrlName = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(CtrlName) = True Then
                Ctrl = Me.Controls(CtrlName)
                Ctrl.Text = s(i)
                'do formatting of the control
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(Ctrl)
                    End If
                End With

            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the dialog the current codes: s is replaced by a new array of Count entries and
    ''' itemCount is set to Count. Alphanumeric codes are always padded to the definition's Length
    ''' here, matching GetValues with padvalues True.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        Dim i As Integer, CtrlName As String
        Dim Ctrl As TELTANORTextBox

        On Error Resume Next
        ReDim s(0 To Count - 1)
        itemCount = Count
        For i = 1 To Count
            CtrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(CtrlName) = True Then
                Ctrl = Me.Controls(CtrlName)
                With CurrCodeDef

                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(Ctrl)
                    Else
                        s(i - 1) = CoreRoutines.GetFixedLengthString(Ctrl.Text, .Length, " "c, True)
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the button caption with an icon. If loading the icon throws, the caption is never
    ''' cleared, so the button keeps its text.
    ''' </summary>
    Private Sub ucPayCode_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            btnPayCodeSelections.Text = ""
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Public shared properties"

    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            ' Stored before EnforceDataDefinition runs, so any code reading CurrCodeDef already
            ' sees the new definition.
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property

    ''' <summary>
    ''' Handed unchanged to the selector dialog as its data each time the button is clicked.
    ''' </summary>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ' Setting the selection type re-lays out the boxes immediately.
            ChangeSelectionType(value)
        End Set
    End Property

#End Region

#Region "Private shared functions"

    ''' <summary>
    ''' Applies the definition to all ten boxes, hidden or not. Alphanumeric codes are left-aligned
    ''' and any other type is right-aligned. MaxLength becomes def.Length, so typed text cannot
    ''' exceed the width GetValues pads to.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Dim i As Integer, CtrlName As String
        Dim Ctrl As TELTANORTextBox

        Try
            For i = 1 To 10
                CtrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(CtrlName) = True Then
                    Ctrl = Me.Controls(CtrlName)
                    With Ctrl
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANOREnumerations.TELTANORTextSpec.FullCharacterSet, TELTANOREnumerations.TELTANORTextSpec.FullCharacterSet)
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reformats the shown boxes before the dialog opens; it has no Handles clause and is called
    ''' only from the button click.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(sender As Object, e As System.EventArgs)
        Dim i As Integer, CtrlName As String
        Dim Ctrl As TELTANORTextBox

        On Error Resume Next
        With CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        End With

        For i = 1 To Count
            CtrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(CtrlName) = True Then
                Ctrl = Me.Controls(CtrlName)
                FormatNumericTextBox(Ctrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all ten boxes through sender, and only Numeric definitions reformat a box
    ''' once it has passed validation.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
           qtbCode1.Validated, _
           qtbCode2.Validated, _
           qtbCode3.Validated, _
           qtbCode4.Validated, _
           qtbCode5.Validated, _
           qtbCode6.Validated, _
           qtbCode7.Validated, _
           qtbCode8.Validated, _
           qtbCode9.Validated, _
           qtbCode10.Validated

        Dim Ctrl As TELTANORTextBox

        On Error Resume Next
        With CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        End With

        Ctrl = CType(sender, TELTANORTextBox)
        FormatNumericTextBox(Ctrl)
    End Sub

#End Region

#Region "Private Btn_Click"


    Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click

        Try
            With CurrCodeDef
                If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBoxes(sender, e)
            End With
            ' Assigning the new dialog to the WithEvents field before ShowDialog hooks up
            ' SetupData and ReturnData for the modal session. The dialog is disposed as soon as it
            ' closes, and any exception is swallowed.
            _SelectorForm = New frmMasterFileSelect("useevents", "leavegrp", _
                                                    CurrDataTable, False, CurrSortMode)
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Private shared routines"

    ''' <summary>
    ''' Lays the boxes out as a plain row or as from/to pairs. qtbCode1 keeps its designer position,
    ''' and boxes 2 to 10 are placed relative to x 117, the value held in ctrlHeight. Me.Controls
    ''' looked up by a missing name yields Nothing, so each loop stops at the first absent box.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Dim labelPrefix As String, showRange As Boolean, yOffset As Integer, i As Integer
        Dim size1Code As Size, size2Code As Size

        Dim ctrlWidth As Integer, xOffset As Integer, ctrlWidthEx As Integer, ctrlHeight As Integer
        Dim lblxStart As Integer, lblyOffset As Integer, pairWidth As Integer

        Dim CtrlName As String, cIndex As Integer, Ctrl As TELTANORTextBox

        Try

            size1Code = New Size(479, 26)
            size2Code = New Size(524, 26)
            ctrlWidth = 28
            ctrlWidthEx = ctrlWidth + 9
            xOffset = ctrlWidthEx + 2
            ctrlHeight = 117
            yOffset = 3
            lblxStart = ctrlHeight + ctrlWidth
            lblyOffset = 7
            ' pairWidth is 2*28+22 = 78, the horizontal step from one from/to pair to the next.
            pairWidth = 2 * ctrlWidth + 22
            CtrlName = "qtbCode"
            labelPrefix = "lblRange_"
            showRange = (selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range)

            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then

                ' In range layout, odd boxes start a pair and even boxes sit xOffset (39) to the
                ' right of the pair start. For example, qtbCode2 is at 117+39=156, qtbCode3 at
                ' 117+78=195 and qtbCode4 at 117+78+39=234.
                Me.Size = size2Code
                For i = 2 To 10
                    Ctrl = Me.Controls(CtrlName & i.ToString)
                    If Ctrl Is Nothing Then Exit For
                    If i Mod 2 = 0 Then
                        Ctrl.Location = New Point(ctrlHeight + ((CInt(i / 2) - 1) * pairWidth + xOffset), yOffset)
                        cIndex = CInt(i / 2)
                        Dim LblCtrlName As String = labelPrefix & cIndex.ToString
                        Dim LblCtrl As Label = Nothing
                        ' Each even box 2k has a range label lblRange_k. The label is reused if it
                        ' exists; otherwise it is created once by copying the text and font of the
                        ' designer label lblRange. A new label is placed at x 145+78*(k-1), y 7,
                        ' so lblRange_2 lands at 223.
                        If Me.Controls.ContainsKey(LblCtrlName) = True Then
                            LblCtrl = Me.Controls(LblCtrlName)
                            LblCtrl.Visible = showRange
                            LblCtrl.BringToFront()
                        Else
                            'not yet existing
                            LblCtrl = New Label
                            With LblCtrl
                                .Name = LblCtrlName
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With
                            Me.Controls.Add(LblCtrl)
                            With LblCtrl
                                Dim lblxOffset As Integer = lblxStart + pairWidth * (cIndex - 1)
                                .Location = New Point(lblxOffset, lblyOffset)
                                .Visible = showRange
                                .BringToFront()
                            End With
                        End If

                    Else
                        Ctrl.Location = New Point(ctrlHeight + CInt(((i - 1) / 2)) * pairWidth, yOffset)
                    End If
                    ' Bringing each box to the front keeps it above any range label it overlaps.
                    Ctrl.BringToFront()
                Next

            Else
                For i = 2 To 10
                    Ctrl = Me.Controls(CtrlName & i.ToString)
                    If Ctrl Is Nothing Then Exit For
                    ' List layout spaces the boxes evenly by ctrlWidthEx (37): qtbCode2 at
                    ' 117+37=154 and qtbCode10 at 117+9*37=450.
                    Ctrl.Location = New Point(ctrlHeight + (i - 1) * ctrlWidthEx, yOffset)
                    'even numbers have a label controls
                    If i Mod 2 = 0 Then
                        cIndex = CInt(i / 2)
                        Dim LblCtrlName As String = labelPrefix & cIndex.ToString
                        Dim LblCtrl As Label = Nothing
                        ' Labels are only hidden here and never created, since showRange is False
                        ' in this branch.
                        If Me.Controls.ContainsKey(LblCtrlName) = True Then
                            LblCtrl = Me.Controls(LblCtrlName)
                            LblCtrl.Visible = showRange
                        End If
                    End If
                Next
                ' Set after the loop; in both branches this size replaces any width chosen by
                ' Count.
                Me.Size = size1Code
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Handed to the selector dialog when it opens, so a change affects only dialogs opened later.
    ''' </summary>
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property
End Class
