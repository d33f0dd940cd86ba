' A user control that collects up to ten work location codes in the text boxes qtbCode1 to
' qtbCode10, entered either as single codes or as from/to pairs. Setting CurrCodeDef applies
' alignment and maximum length to every box. Count decides how many leading boxes are shown and
' how wide the control is. CurrSelectionType moves the boxes and the range labels between the two
' layouts. The selection button opens frmMasterFileSelect, which reads the current entries through
' SetupData and writes picked codes back through ReturnData. Callers use SetValues and GetValues,
' and most handlers read CurrCodeDef.Type, so behaviour depends on a definition having been
' assigned.
Imports TELTANORSystem.GUI.Controls

Public Class ucWorkLocation

    ''' <summary>
    ''' Declared WithEvents so that the SetupData and ReturnData handlers below attach to each new
    ''' selector form created by the button click.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Starts at 10 to match the DefaultValue attribute on Count, so all ten boxes are in use until
    ''' a caller changes it.
    ''' </summary>
    Private _Count As Integer = 10
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

#Region " Constructors "

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'make sure that the control is always properly initialized following opening
        On Error Resume Next
        ' Clears every box when the control is built; On Error Resume Next keeps a failure here
        ' from stopping construction.
        Me.ClearField()

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The number of code boxes visible (the first number of boxes will be visible - out of ten available
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(10)> _
        <ComponentModel.Browsable(True)> _
        <ComponentModel.Category("Custom")> _
        Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The raw value is stored first, and the Case Else branch below replaces it when it is
            ' out of range.
            _Count = value

            'adjust control width
            Select Case value
                ' The width ends one pixel past the right edge of the last box in use. For
                ' example, Count = 3 sets Width to qtbCode3.Left + qtbCode3.Width + 1.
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
                Case Else 'back to -- almost -- default value
                    ' Zero, negative values and values above ten fall back to ten boxes, while
                    ' Width keeps its previous value.
                    _Count = 10
            End Select

            'make control visible is valid else don't (this is not a brute force method, but ok)
            On Error Resume Next
            ' For any value outside 1 to 10, all ten boxes are shown by the loop that follows.
            If value <= 0 OrElse value > 10 Then _Count = 10
            ' Boxes are found by name, so an absent name is skipped instead of failing the
            ' property set.
            For idx As Integer = 1 To _Count
                Dim curCodeToText As String = "qtbCode" & idx.ToString
                If Me.Controls.ContainsKey(curCodeToText) Then
                    Dim qtbCodeToHide As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                    qtbCodeToHide.Visible = True
                End If
            Next idx

            ' With all ten boxes in use there is nothing left to hide.
            If _Count = 10 Then Exit Property            'don't go further if count is ten

            'and make control invisible if not
            For idx As Integer = _Count + 1 To 10
                Dim curCodeToText As String = "qtbCode" & idx.ToString
                If Me.Controls.ContainsKey(curCodeToText) Then
                    Dim qtbCodeToHide As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                    qtbCodeToHide.Visible = False
                End If
            Next idx
        End Set
    End Property

    ''' <summary>
    ''' The associated master file data definition
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            ' The definition is applied to all ten boxes, including hidden ones, so a later change
            ' of Count needs no reapplication.
            EnforceDataDefinition(value)
        End Set
    End Property

    ''' <summary>
    ''' The associated select data table
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' The code selection type (single codes or ranges)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ' The layout is rebuilt at once, using the Count in effect at the moment of the set.
            Me.ChangeSelectionType(value)
        End Set
    End Property

    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get

        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Swallows any exception, so a bad definition leaves the boxes in whatever state the loop had
    ''' reached.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        'allows to enforce data definitions
        Try
            For ix As Integer = 1 To 10
                Dim cur As String = "qtbCode" & ix.ToString
                If Me.Controls.ContainsKey(cur) Then
                    Dim qtb As TELTANORTextBox = Me.Controls.Item(cur)
                    With qtb
                        ' Alphanumeric codes are left aligned and every other code type is right
                        ' aligned.
                        .TextAlign = CInt(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                     HorizontalAlignment.Left, HorizontalAlignment.Right))
                        ' Both branches of the IIf give AllCharactersAllowed, so every code type
                        ' gets the same content spec and key filtering is left to
                        ' NumericKeyPressCheck.
                        .ContentSpec = CInt(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharactersAllowed, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharactersAllowed))
                        ' MaxLength uses the same def.Length that GetValues and SetupData pad
                        ' alphanumeric codes to.
                        .MaxLength = def.Length
                    End With
                End If
            Next ix
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Has an event-handler signature so the button click can pass its arguments straight through;
    ''' only boxes 1 to Count are formatted.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For idx As Integer = 1 To Me.Count
            Dim curCodeToText As String = "qtbCode" & idx.ToString
            If Me.Controls.ContainsKey(curCodeToText) Then
                Dim qtbCodeToFormat As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                FormatNumericTextBox(qtbCodeToFormat)
            End If
        Next idx
    End Sub

    ''' <summary>
    ''' One handler serves all ten boxes, reformatting a numeric code once the box has passed
    ''' validation.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated _
                                               , qtbCode2.Validated, qtbCode3.Validated _
                                               , qtbCode4.Validated, qtbCode5.Validated _
                                               , qtbCode6.Validated, qtbCode7.Validated _
                                               , qtbCode8.Validated, qtbCode9.Validated _
                                               , qtbCode10.Validated
        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim qtbCodeToFormat As TELTANORTextBox = sender
        FormatNumericTextBox(qtbCodeToFormat)
    End Sub

    ''' <summary>
    ''' Clears the fields within the set
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearField()
        On Error Resume Next
        Dim values(Count - 1) As String
        ' Loops over all ten boxes rather than just Count, so hidden boxes do not keep stale text.
        For idx As Integer = 1 To 10
            Dim curCodeToText As String = "qtbCode" & idx.ToString
            If Me.Controls.ContainsKey(curCodeToText) Then
                Dim qtbCodeToClear As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                qtbCodeToClear.Clear()
            End If
        Next idx
    End Sub

    ''' <summary>
    ''' Set return values
    ''' </summary>
    ''' <param name="values"></param>
    ''' <remarks></remarks>
    Public Sub SetValues(ByVal values As String())
        ' Clearing first means boxes after the last supplied value end up empty, including when
        ' values is Nothing.
        ClearField()
        If values Is Nothing Then Exit Sub            'if nothing returned then exit
        Try
            ' values(0) goes to qtbCode1 and so on. Entries beyond the tenth have no box and are
            ' skipped, while boxes hidden by Count can still receive text.
            For idx As Integer = 1 To values.Length
                Dim curCodeToText As String = "qtbCode" & idx.ToString
                If Me.Controls.ContainsKey(curCodeToText) Then
                    Dim qtbCodeToClear As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                    ' Only the string is copied here; the box formats it further below when the
                    ' code is numeric.
                    Dim s As String = values(idx - 1)
                    qtbCodeToClear.Text = s

                    'if numeric then format accordingly (normally Remove leading zeroes
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(qtbCodeToClear)
                    End If

                End If
            Next idx
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Get return values
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        ' One slot per box in use; Count = 4 gives indices 0 to 3 for qtbCode1 to qtbCode4.
        Dim values(Count - 1) As String
        For idx As Integer = 1 To Count
            Dim curCodeToText As String = "qtbCode" & idx.ToString
            If Me.Controls.ContainsKey(curCodeToText) Then
                Dim qtbCodeToGet As TELTANORTextBox = Me.Controls.Item(curCodeToText)

                'pad the value based on value type
                With Me.CurrCodeDef
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        ' For numeric codes, the string returned by FormatNumericTextBox becomes
                        ' the value, whatever padvalues says.
                        values(idx - 1) = FormatNumericTextBox(qtbCodeToGet)
                    Else
                        ' Other codes are padded with spaces to CurrCodeDef.Length when padvalues is True.
                        If padvalues Then
                            ' Pads the text with spaces to CurrCodeDef.Length. The final True is
                            ' passed unchanged to GetFixedLengthString.
                            values(idx - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtbCodeToGet.Text, Me.CurrCodeDef.Length, " "c, True)
                        Else
                            values(idx - 1) = qtbCodeToGet.Text
                        End If
                    End If

                End With

            End If
        Next idx
        Return values
    End Function

    '****************************************************************
    ' Procedure Name : NumericKeyPressCheck
    ' Description : checks for valid key for cases we are using
    '****************************************************************
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                   Handles qtbCode1.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress _
                         , qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress _
                         , qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress _
                         , qtbCode10.KeyPress
        ' Alphanumeric codes accept every key; any other code type goes through the digit filter.
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        ' ASCII 48 to 57 are the characters 0 to 9. Any other key is marked handled so it never
        ' reaches the box.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        'ie. if backspace key is pressed
        If Asc(e.KeyChar) = 8 Then
            ' Backspace is let through again after the digit test so the user can still delete
            ' characters.
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) _
           Handles qtbCode1.Enter, qtbCode2.Enter, qtbCode3.Enter _
               , qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter _
               , qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter _
               , qtbCode10.Enter
        ' TryCast returns Nothing instead of throwing if the sender is not a TELTANORTextBox.
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb Is Nothing Then Exit Sub
        ' Selecting the whole content on entry means typing replaces the existing code.
        tb.SelectAll()
    End Sub

#Region " Selection form and methods "

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            'format all numerical text box values if necessary
            If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                ' Numeric boxes are normalised before the dialog opens.
                FormatNumericTextBoxes(sender, e)
            End If
            ' A new form is created on every click. The sort mode is converted to the selector's
            ' enum by its underlying value.
            _SelectorForm = New frmMasterFileSelect("useevents", "workloc", Me.CurrDataTable, False, CType(Me.CurrSortMode, frmMasterFileSelect.SortMode))
            ' Shown modally, so the code below runs only after the dialog closes.
            _SelectorForm.ShowDialog()
            ' Disposed after closing; the field still refers to the disposed form until the next
            ' click.
            _SelectorForm.Dispose()
        Catch ex As Exception
            'eat exception
        End Try
    End Sub

    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Const controlNameCode As String = "qtbCode"
        Const controlNameLabel As String = "lblRange_"
        ' Also used to set label visibility in both branches, which hides range labels in single
        ' mode.
        Dim isRangeSelType As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range
        Try

            ' The range layout is 17 pixels wider to make room for the range labels.
            Dim controlSingleSize As New Size(500, 26)
            Dim controlRangeSize As New Size(517, 26)

            Dim controlWidth As Integer = 30    'depends on the control 
            Dim controlMargin As Integer = controlWidth + 9    'depends on the control 
            Dim controlCodeXOffset As Integer = controlMargin + 2    'depends on the control 
            Dim controlCodeY As Integer = 3     'depends on the control 
            Dim controlLabelY As Integer = 7     'depends on the control 
            ' The left edge from which every box after the first is placed.
            Dim controlLabelXOffset As Integer = 117

            ' With the values above this is 147, the x position of the first range label.
            Dim controlOffsetX As Integer = controlLabelXOffset + controlWidth
            ' With controlWidth 30 this is 82, the horizontal step from one from/to pair to the
            ' next.
            Dim codeCountForSearch As Integer = 2 * controlWidth + 22         '* value above needs to be taken from the calling system

            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                Me.Size = controlRangeSize
                'we need to start from the second code offwards
                For idx As Integer = 2 To Me.Count
                    Dim curCode As TELTANORTextBox = Me.Controls(controlNameCode & idx.ToString)
                    ' Leaves the whole method when a box is missing, after Me.Size has already
                    ' been set.
                    If curCode Is Nothing Then Exit Sub
                    ' An even index is the second box of a pair. For idx = 2, x = 117 + 0 × 82 +
                    ' 41 = 158; for idx = 4, x = 117 + 82 + 41 = 240.
                    If idx Mod 2 = 0 Then
                        'every other code
                        curCode.Location = New Point(controlLabelXOffset + ((CInt(idx / 2) - 1) * codeCountForSearch + controlCodeXOffset), controlCodeY)
                        'add a label as well
                        Dim curLabelNum As Integer = idx / 2
                        ' Pair numbers give label names lblRange_1 to lblRange_5 for ten boxes.
                        Dim curLabelText As String = controlNameLabel & curLabelNum.ToString
                        Dim curLabel As Label = Nothing
                        If Me.Controls.ContainsKey(curLabelText) Then
                            curLabel = Me.Controls(curLabelText)
                            curLabel.Visible = isRangeSelType
                            curLabel.BringToFront()
                        Else
                            ' A label is created the first time a pair is laid out in range mode,
                            ' copying text and font from lblRange, and is reused on later
                            ' switches.
                            curLabel = New Label
                            With curLabel
                                .Name = curLabelText
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font
                            End With
                            Me.Controls.Add(curLabel)
                            ' Label 1 sits at 147 and label 2 at 147 + 82 = 229, each just left of
                            ' its pair's second box.
                            Dim xLabelPos As Integer = controlOffsetX + codeCountForSearch * (curLabelNum - 1)
                            With curLabel
                                .Location = New Point(xLabelPos, controlLabelY)
                                .Visible = isRangeSelType
                                .BringToFront()
                            End With
                        End If
                    Else
                        'all the other code 
                        curCode.Location = New Point(controlLabelXOffset + CInt((idx - 1) / 2) * codeCountForSearch, controlCodeY)
                    End If
                    ' Keeps the box drawn above any label that overlaps it.
                    curCode.BringToFront()
                Next idx
            Else
                'we need to start from the second code offwards
                For idx As Integer = 2 To Me.Count
                    Dim curCode As TELTANORTextBox = Me.Controls(controlNameCode & idx.ToString)
                    ' Exit For rather than Exit Sub, so the single size below is still applied.
                    If curCode Is Nothing Then Exit For
                    curCode.Location = New Point(controlLabelXOffset + (idx - 1) * controlMargin, controlCodeY)
                    If idx Mod 2 = 0 Then
                        'every other code
                        Dim curLabelNum As Integer = idx / 2
                        Dim curLabelText As String = controlNameLabel & curLabelNum.ToString
                        Dim curLabel As Label = Nothing
                        If Me.Controls.ContainsKey(curLabelText) Then
                            curLabel = Me.Controls(curLabelText)
                            ' Existing range labels are hidden because isRangeSelType is False;
                            ' this branch never creates labels.
                            curLabel.Visible = isRangeSelType
                        End If
                    End If
                Next idx
                Me.Size = controlSingleSize
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' s(0) fills qtbCode1 and so on. Boxes past the end of s keep their text, and entries past the
    ''' tenth are skipped.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Exit Sub
        For idx As Integer = 0 To s.Length - 1
            Dim curCodeToText As String = "qtbCode" & (idx + 1).ToString
            If Me.Controls.ContainsKey(curCodeToText) Then
                Dim qtbCodeToGet As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                qtbCodeToGet.Text = s(idx)

                'if numeric then format accordingly (normally Remove leading zeroes
                If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    FormatNumericTextBox(qtbCodeToGet)
                End If

            End If
        Next idx
    End Sub

    ''' <summary>
    ''' Both parameters are ByRef, so the form receives the array built here and the item count
    ''' Count.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        'pad based on definition
        ReDim s(Me.Count - 1)
        itemCount = Me.Count
        For idx As Integer = 1 To Me.Count
            Dim curCodeToText As String = "qtbCode" & idx.ToString
            If Me.Controls.ContainsKey(curCodeToText) Then
                Dim qtbCodeToGet As TELTANORTextBox = Me.Controls.Item(curCodeToText)
                With Me.CurrCodeDef
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(idx - 1) = FormatNumericTextBox(qtbCodeToGet)
                    Else
                        ' Unlike GetValues, alphanumeric codes are always padded here, since no
                        ' option is offered.
                        s(idx - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtbCodeToGet.Text, Me.CurrCodeDef.Length, " "c, True)
                    End If
                End With
            End If
        Next idx
    End Sub

#End Region

#End Region

#Region " Event handlers "

    ''' <summary>
    ''' Handles this control's Load event and sets the selection button's look.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'load the settings button image
            Me.btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            ' Clearing the caption leaves only the image on the button.
            Me.btnPayCodeSelections.Text = ""    'show the image only

        Catch ex As Exception
            'eat exception
        End Try
    End Sub

#End Region

End Class
