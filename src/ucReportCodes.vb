' Lets a user enter up to ten report codes in text boxes named qtbCode1 through qtbCode10, either
' by typing or by picking them in a frmMasterFileSelect dialog. Count decides how many boxes are
' shown and read. CurrCodeDef sets each box's alignment and maximum length and decides whether
' keys are limited to digits. CurrSelectionType switches between a packed row and pairs of boxes
' separated by copies of lblRange. Values come in through SetValues or the dialog's ReturnData
' event and go out through GetValues or its SetupData event; numeric codes pass through
' FormatNumericTextBox and other codes can be space-padded to the code length.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Public Class ucReportCodes

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        On Error Resume Next
        ' Empties all ten boxes at construction; On Error Resume Next lets construction finish
        ' even if clearing fails.
        ClearField()

    End Sub

#Region "   Properties"


#Region "       Count"

#Region "           Private"

    ''' <summary>
    ''' Defaults to all ten boxes, matching the DefaultValue attribute below.
    ''' </summary>
    Private _Count As Integer = 10

#End Region

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Custom")> _
    <System.ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The control is sized to end one pixel past the last visible box. For example, Count
            ' = 3 gives Width = qtbCode3.Left + qtbCode3.Width + 1. Because this reads each box's
            ' current Left, the result depends on the layout ChangeSelectionType last applied, and
            ' ChangeSelectionType later replaces Width with a fixed Size.
            _Count = value
            'ON CHANGE, SET STRING WIDTH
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
                ' Values outside 1 to 10 fall back to 10 and leave Width unchanged, so 0 or 11
                ' shows all boxes at the old width.
                Case Else
                    Me._Count = 10
            End Select
            Dim ln As Integer
            Dim tmpname As String
            Dim tmptext As TELTANORTextBox
            With Me
                On Error Resume Next
                If value <= 0 OrElse value > 10 Then
                    _Count = 10
                End If
                'SHOW TEXT BOXES
                For ln = 1 To _Count
                    tmpname = "qtbCode" & ln.ToString
                    If .Controls.ContainsKey(tmpname) Then
                        tmptext = .Controls.Item(tmpname)
                        tmptext.Visible = True
                    End If
                Next
                If _Count = 10 Then Exit Property
                'HIDE TEXT BOXES
                For ln = _Count + 1 To 10
                    tmpname = "qtbCode" & ln.ToString
                    If .Controls.ContainsKey(tmpname) Then
                        tmptext = .Controls.Item(tmpname)
                        tmptext.Visible = False
                    End If
                Next
            End With
        End Set
    End Property

#End Region

#Region "       CurrCodeDef"

#Region "           Private"

    ''' <summary>
    ''' Setting this through the property also pushes alignment and MaxLength onto every box; most
    ''' other routines branch on its Type.
    ''' </summary>
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef

#End Region

    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property

#End Region

#Region "       CurrDataTable"

#Region "           Private"

    ''' <summary>
    ''' Handed unchanged to the selector dialog as its source data when the button is clicked.
    ''' </summary>
    Private _currDataTable As DataTable

#End Region

    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

#End Region

#Region "       CurrSelectionType"

#Region "           Private"

    ''' <summary>
    ''' Setting this through the property rearranges the boxes at once via ChangeSelectionType.
    ''' </summary>
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType

#End Region

    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ChangeSelectionType(value)
        End Set
    End Property

#End Region

#Region "       CurrSortMode"

#Region "           Private"

    ''' <summary>
    ''' Cast to frmMasterFileSelect.SortMode when the selector opens, so the two enums must line up
    ''' by value.
    ''' </summary>
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

#End Region

    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property

#End Region

#End Region

#Region "   Subroutines"

    ''' <summary>
    ''' Clears all ten boxes, including hidden ones, so text does not linger beyond the current
    ''' Count.
    ''' </summary>
    Public Sub ClearField()
        Dim tmpName As String
        Dim tmpText As TELTANORTextBox
        With Me
            On Error Resume Next
            For i As Integer = 1 To 10
                tmpName = "qtbCode" & i.ToString
                If .Controls.ContainsKey(tmpName) Then
                    tmpText = CType(.Controls(tmpName), TELTANORTextBox)
                    tmpText.Clear()
                End If
            Next
        End With
    End Sub

    Public Sub SetValues(ByVal values() As String)
        Dim i As Integer, ctrlname As String, ctrltext As String, ctrl As TELTANORTextBox
        With Me
            ' Clearing first means a Nothing or short array leaves the unfilled boxes empty, not
            ' holding stale codes.
            ClearField()
            If values Is Nothing Then Exit Sub
            Try
                ' values(0) goes into qtbCode1. Entries past the tenth find no box and are
                ' skipped. Boxes past Count are filled but stay hidden. For example, {"12","7"}
                ' fills boxes 1 and 2 and leaves 3 to 10 empty.
                For i = 1 To values.Length
                    ctrlname = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(ctrlname) Then
                        ctrl = CType(.Controls(ctrlname), TELTANORTextBox)
                        ctrltext = values(i - 1)
                        ctrl.Text = ctrltext
                        ' Numeric codes are reformatted right after loading so they look the same
                        ' as after editing. Any exception ends the loop quietly, leaving the rest
                        ' of the boxes empty.
                        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            FormatNumericTextBox(ctrl)
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        End With
    End Sub

    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        With Me
            On Error Resume Next
            Dim values() As String
            ' The array always has Count elements, so a caller reads only the visible boxes. If a
            ' box is missing or a step fails under On Error Resume Next, that element stays
            ' Nothing.
            ReDim values(Me.Count - 1)
            Dim i As Integer, ctrlname As String, ctrl As TELTANORTextBox
            For i = 1 To Me.Count
                ctrlname = "qtbCode" & i.ToString
                If .Controls.ContainsKey(ctrlname) Then
                    ctrl = CType(.Controls(ctrlname), TELTANORTextBox)
                    Select Case CurrCodeDef.Type
                        Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                            ' For numeric codes the stored value is whatever FormatNumericTextBox
                            ' returns for the box; padvalues has no effect on them.
                            values(i - 1) = FormatNumericTextBox(ctrl)
                        Case Else
                            ' Non-numeric codes are padded with spaces to CurrCodeDef.Length when padvalues is True.
                            If padvalues Then
                                values(i - 1) = CoreRoutines.GetFixedLengthString(ctrl.Text, CurrCodeDef.Length, " "c, True)
                            Else
                                values(i - 1) = ctrl.Text
                            End If
                    End Select
                End If
            Next
            Return values
        End With
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        qtbCode1.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, _
        qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, _
        qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, _
        qtbCode10.KeyPress

        ' Only non-alphanumeric code types restrict keys. For those, any character outside ASCII
        ' 48 to 57 ('0' to '9') is rejected; for example 'A' (65) is refused.
        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (8) is let through after the digit test, so a user can still delete
        ' characters.
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qtbCode1.Enter, qtbCode2.Enter, qtbCode3.Enter, _
        qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, _
        qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter, _
        qtbCode10.Enter

        ' Selects the whole code on entry so the next keystroke replaces it rather than appending.
        Dim ctrl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If ctrl Is Nothing Then Exit Sub
        ctrl.SelectAll()
    End Sub

#Region "       Selector"

    ''' <summary>
    ''' A new instance is made on each button click; WithEvents routes its SetupData and ReturnData
    ''' events to the handlers below.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

    ''' <summary>
    ''' Writes the codes chosen in the selector back into the boxes, in order from qtbCode1.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        Dim i As Integer, ctrlname As String, ctrl As TELTANORTextBox
        With Me
            On Error Resume Next
            If s Is Nothing Then Exit Sub
            ' The boxes are not cleared first, unlike in SetValues. If s is shorter than before,
            ' the later boxes keep their old text; entries past the tenth are ignored.
            For i = 0 To s.Length - 1
                ctrlname = "qtbCode" & (i + 1).ToString
                If .Controls.ContainsKey(ctrlname) Then
                    ctrl = CType(.Controls(ctrlname), TELTANORTextBox)
                    ctrl.Text = s(i)
                    Select Case CurrCodeDef.Type
                        Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                            FormatNumericTextBox(ctrl)
                    End Select
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Supplies the selector with the current codes through ByRef arguments. The array and
    ''' itemCount both equal Count, so the dialog sees only the visible boxes.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        Dim ln As Integer, tmpname As String, tmptext As TELTANORTextBox
        With Me
            On Error Resume Next
            ReDim s(Count - 1)
            itemCount = Me.Count
            For ln = 1 To Me.Count
                tmpname = "qtbCode" & ln.ToString
                If .Controls.ContainsKey(tmpname) Then
                    tmptext = .Controls.Item(tmpname)
                    Select Case CurrCodeDef.Type
                        Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                            s(ln - 1) = FormatNumericTextBox(tmptext)
                        Case Else
                            ' Here non-numeric codes are always space-padded to
                            ' CurrCodeDef.Length, matching GetValues called with its default
                            ' padvalues = True.
                            s(ln - 1) = CoreRoutines.GetFixedLengthString(tmptext.Text, CurrCodeDef.Length, " "c, True)
                    End Select
                End If
            Next
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Replaces the button caption with an icon. If the icon cannot be loaded, the error is
    ''' swallowed and the button keeps its designer text.
    ''' </summary>
    Private Sub ucPayCode_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies def to all ten boxes, hidden ones included, so boxes shown later by raising Count
    ''' already match. Alignment is Left for alphanumeric codes and Right otherwise.
    ''' </summary>
    Private Sub EnforceDataDefinition(def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Try
            Dim ln As Integer, tmpname As String, tmptext As TELTANORTextBox
            With Me
                For ln = 1 To 10
                    tmpname = "qtbCode" & ln.ToString
                    If .Controls.ContainsKey(tmpname) Then
                        tmptext = .Controls.Item(tmpname)
                        'TEXT ALIGNMENT AND CONTENT
                        With tmptext
                            .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                             HorizontalAlignment.Left, HorizontalAlignment.Right)
                            .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                                TELTANOREnumerations.TELTANORTextSpec.TELTANORAlphaNumeric_Plus, _
                                                TELTANOREnumerations.TELTANORTextSpec.TELTANORAlphaNumeric_Plus)
                            ' Limits typing to the code length; this is also the width that
                            ' GetValues and SetupData pad to.
                            .MaxLength = def.Length
                        End With
                    End If
                Next
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reformats each visible box for numeric codes only. The sender and e arguments are not used,
    ''' so any caller can pass what it has.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(sender As Object, e As EventArgs)
        Dim tmpname As String, tmptext As TELTANORTextBox
        With Me
            On Error Resume Next
            If CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            For ln As Integer = 1 To Me.Count
                tmpname = "qtbCode" & ln.ToString
                If .Controls.ContainsKey(tmpname) Then
                    tmptext = .Controls.Item(tmpname)
                    FormatNumericTextBox(tmptext)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Reformats a numeric code once focus leaves its box and validation succeeds, so the displayed
    ''' text matches what GetValues returns.
    ''' </summary>
    Private Sub qtbCode1_Validated(sender As Object, e As EventArgs) Handles qtbCode1.Validated, _
                                                                             qtbCode2.Validated, _
                                                                             qtbCode3.Validated, _
                                                                             qtbCode4.Validated, _
                                                                             qtbCode5.Validated, _
                                                                             qtbCode6.Validated, _
                                                                             qtbCode7.Validated, _
                                                                             qtbCode8.Validated, _
                                                                             qtbCode9.Validated, _
                                                                             qtbCode10.Validated
        With Me
            On Error Resume Next
            If CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            Dim ctrl As TELTANORTextBox = DirectCast(sender, TELTANORTextBox)
            FormatNumericTextBox(ctrl)
        End With
    End Sub


    Private Sub btnPayCodeSelections_Click(sender As Object, e As EventArgs) Handles btnPayCodeSelections.Click
        Try
            If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                ' Numeric boxes are reformatted before the dialog opens, so SetupData hands it
                ' tidy values.
                FormatNumericTextBoxes(sender, e)
            End If
            ' ShowDialog is modal, so the dialog is disposed only after the user closes it. Any
            ' failure while opening is swallowed and the boxes are left as they were.
            _SelectorForm = New frmMasterFileSelect("useevents", "repcode", CurrDataTable, False, CType(CurrSortMode, frmMasterFileSelect.SortMode))
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Range mode widens the control to 454 and spreads the boxes into five pairs with a label
    ''' between each pair. The other mode packs them 30 pixels apart at width 409. In both modes box
    ''' 1 keeps its designer position.
    ''' </summary>
    Private Sub ChangeSelectionType(selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Try
            Dim normalsize As Size = New Size(409, 26)
            Dim rangesize As Size = New Size(454, 26)

            ' Layout values in pixels: box width 21, step 30 in the packed row, gap 32 inside a
            ' pair, pair pitch labelwidth = 2 * 21 + 22 = 64, and labels starting at 117 + 21 =
            ' 138.
            Dim ctrlwidth As Integer = 21
            Dim distbetween As Integer = ctrlwidth + 9
            Dim labelBuffer As Integer = distbetween + 2
            Dim ctrlleft As Integer = 117
            Dim ctrltop As Integer = 3
            Dim labelleft As Integer = ctrlleft + ctrlwidth
            Dim labeltop As Integer = 7
            Dim labelwidth As Integer = 2 * ctrlwidth + 22
            Dim prefix As String = "qtbCode"
            Dim lprefix As String = "lblRange_"
            Dim showhide As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range

            Dim tmpctrl As TELTANORTextBox
            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                Me.Size = rangesize
                For i As Integer = 2 To 10
                    tmpctrl = DirectCast(Me.Controls(prefix & i.ToString), TELTANORTextBox)
                    ' A missing box stops the rearrangement at once. The range Size has already
                    ' been applied at that point.
                    If tmpctrl Is Nothing Then Exit Sub
                    If i Mod 2 = 0 Then
                        'MOVE OFF CTRLS
                        With tmpctrl
                            ' The even box of each pair sits 32 pixels past the pair start. For
                            ' example, i = 2 gives 117 + 0 * 64 + 32 = 149, and i = 4 gives 117 +
                            ' 64 + 32 = 213.
                            .Location = New Point(ctrlleft + ((CInt(i / 2) - 1) * labelwidth + labelBuffer), ctrltop)
                        End With
                        'ADD LABELS
                        Dim labelidx As Integer = CInt(i / 2)
                        Dim lname As String = lprefix & labelidx.ToString
                        Dim tmplabel2 As Label = Nothing
                        ' An existing label is reused and only shown, so switching to Range again
                        ' does not add duplicate labels. Labels are shown for all five pairs
                        ' whatever Count is.
                        If Me.Controls.ContainsKey(lname) Then
                            tmplabel2 = DirectCast(Me.Controls(lname), Label)
                            tmplabel2.Visible = showhide
                            tmplabel2.BringToFront()
                        Else
                            tmplabel2 = New Label
                            With tmplabel2
                                .Name = lname
                                ' Each new label copies the text and font of the designer's
                                ' lblRange, so changing lblRange in the designer changes every
                                ' pair label.
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With
                            Me.Controls.Add(tmplabel2)
                            ' Each label sits between the two boxes of its pair. For example,
                            ' label 1 is at 138 (between 117 + 21 and 149), and label 2 is at 138
                            ' + 64 = 202 (between the odd box at 181 and the even box at 213).
                            Dim lblpos As Integer = labelleft + labelwidth * (labelidx - 1)
                            With tmplabel2
                                .Location = New Point(lblpos, labeltop)
                                .Visible = showhide
                                .BringToFront()
                            End With
                        End If
                    Else
                        'MOVE IN CTRLS
                        tmpctrl.Location = New Point(ctrlleft + CInt((i - 1) / 2) * labelwidth, ctrltop)
                    End If
                    ' Brings the box in front so it is not covered by a neighbouring label after
                    ' the move.
                    tmpctrl.BringToFront()
                Next
            Else
                'MOVE IN CTRLS
                For i As Integer = 2 To 10
                    tmpctrl = DirectCast(Me.Controls(prefix & i.ToString), TELTANORTextBox)
                    If tmpctrl Is Nothing Then Exit For
                    With tmpctrl
                        ' In the packed row box i sits at 117 + (i - 1) * 30. For example, box 10
                        ' lands at 387 and ends at 408, one pixel inside the 409 width.
                        .Location = New Point(ctrlleft + (i - 1) * distbetween, ctrltop)
                    End With
                    'HIDE SMALL LABELS
                    If i Mod 2 = 0 Then
                        ' Hides only labels that an earlier Range layout created, since showhide
                        ' is False here. No new labels are made in this mode.
                        Dim labelidx As Integer = CInt(i / 2)
                        Dim lname As String = lprefix & labelidx.ToString
                        Dim tmplabel2 As Label = Nothing
                        If Me.Controls.ContainsKey(lname) Then
                            tmplabel2 = DirectCast(Me.Controls(lname), Label)
                            tmplabel2.Visible = showhide
                        End If
                    End If

                Next
                ' The size is set after the loop, so it applies even when a missing box ends the
                ' loop early.
                Me.Size = normalsize
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
