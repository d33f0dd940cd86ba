Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.ComponentModel
Imports TELNEZA.frmEmployeeAdvancedSearchEx

''' <summary>
''' User control with ten code boxes named qtbCode1 to qtbCode10. Every loop finds a box by building
''' that name, so a box renamed in the designer drops out of all loops without error.
''' </summary>
Public Class ucControlGroup
    'Codes used in loops for field definitions
    Private Const TagStart As String = "qtbCode"


#Region "Private members"
    ''' <summary>
    ''' WithEvents lets the ReturnData and SetupData handlers attach to whichever form instance is
    ''' assigned here. Each button click replaces it with a new form.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    Private _Count As Integer = 10
    Private _currDataTable As DataTable
    Private _currSelectionType As MasterfileCodeSelectionType
    Private _currCodeDef As MasterfileCodeDef
    Private _currSortMode As MasterfileSortMode
#End Region

#Region "Constructor"
    Sub New()

        InitializeComponent()


        ' Errors are ignored from here on, so a failing clear cannot stop construction.
        On Error Resume Next

        ClearField()

    End Sub
#End Region


#Region "Interface properties"
    ''' <summary>
    ''' Number of controls being rendered on screen (i.e. number of controls whose Visible property has been set to True). 
    ''' Visible controls correspond to numbers with sequence 1,2,...,Count
    ''' </summary>
    <Browsable(True), Category("Custom"), DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal Value As Integer)
            ' Width ends one pixel past the last visible box. With designer positions, Count 3
            ' gives 235 + 50 + 1 = 286.
            _Count = Value

            Select Case Value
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


            Dim indx, i As Integer
            Dim dtaName As String
            Dim dta As TELTANORTextBox

            On Error Resume Next 'Controls may not exist

            ' Out-of-range values, including 0 and negatives, fall back to 10. The Case Else above
            ' leaves Width unchanged in that case.
            If Value <= 0 OrElse Value > 10 Then
                _Count = 10
            End If

            'Make the chosen code boxes visible
            For indx = 1 To _Count
                dtaName = TagStart & indx.ToString
                If Me.Controls.ContainsKey(dtaName) Then
                    dta = Me.Controls.Item(dtaName)
                    dta.Visible = True
                End If
            Next

            'Hide controls that don't appear
            If _Count = 10 Then Exit Property
            ' Only boxes above Count are hidden, so with Count 10 every box stays visible.
            For i = _Count + 1 To 10
                dtaName = TagStart & i.ToString
                If Me.Controls.ContainsKey(dtaName) Then
                    dta = Me.Controls.Item(dtaName)
                    dta.Visible = False
                End If
            Next

        End Set
    End Property
#End Region


#Region "Interface methods"
    ''' <summary>
    ''' Clears all text boxes in control group
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearField()

        Dim indx As Integer
        Dim strdata As String
        Dim i As String() = New String(Me.Count - 1) {}
        Dim txtBox As TELTANORTextBox

        On Error Resume Next 'Controls may not exist

        ' Clears all ten boxes, including hidden ones beyond Count.
        For indx = 1 To 10
            strdata = TagStart & indx.ToString
            If Me.Controls.ContainsKey(strdata) Then
                txtBox = Me.Controls.Item(strdata)
                txtBox.Clear()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets the values of the control group
    ''' </summary>
    ''' <param name="values">Array that holds values</param>
    ''' <remarks></remarks>
    Public Sub SetValues(ByVal values As String())
        Dim i As Integer
        Dim strdata As String
        Dim txtBox As TELTANORTextBox
        Dim strValue As String
        Dim ex As Exception

        'Cease operation on empty array
        Call ClearField()
        ' Boxes are cleared first, so boxes past the end of values stay empty. A Nothing array
        ' leaves every box empty.
        If values Is Nothing Then Exit Sub

        'Set value
        Try
            ' Element 0 goes to box 1. Entries beyond the tenth find no box and are ignored, and
            ' boxes beyond Count are filled even though hidden.
            For i = 1 To values.Length 'Control group array
                strdata = TagStart & i.ToString
                If Me.Controls.ContainsKey(strdata) Then
                    txtBox = Me.Controls.Item(strdata)
                    strValue = CStr(values(i - 1))
                    txtBox.Text = strValue

                    'Format numeric text
                    If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                        Call FormatNumericTextBox(txtBox)
                    End If

                End If
            Next i
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Reads in character data from dictionary variables and converts to string array
    ''' </summary>
    ''' <param name="padvalues">When true returns the values conforming to their fixed length form</param>
    ''' <remarks></remarks>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()

        Dim i As Integer
        ' The result always has Count entries. Under Resume Next, a box that fails leaves its
        ' entry as Nothing.
        Dim values As String() = New String(Me.Count - 1) {}
        Dim strdata As String
        Dim txtBox As TELTANORTextBox

        On Error Resume Next ' Controls may not exist

        'Returns pay code data array
        For i = 1 To Me.Count
            strdata = TagStart & i.ToString
            If Me.Controls.ContainsKey(strdata) Then
                txtBox = Me.Controls.Item(strdata)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then 'Format numeric data
                        values(i - 1) = FormatNumericTextBox(txtBox)
                    Else
                        ' Non-numeric codes are padded with spaces to the defined length when padvalues is True. The last
                        ' argument is always True here because this branch only runs for
                        ' non-Numeric types.
                        If padvalues Then
                            values(i - 1) = TELTANORNetBase.CoreRoutines.GetFixedLengthString(txtBox.Text, .Length, " ", .Type <> MasterfileCodeDef.CodeType.Numeric)
                        Else
                            values(i - 1) = txtBox.Text
                        End If
                    End If
                End With
            End If
        Next

        Return values
    End Function

#End Region

#Region "Private methods"

    ''' <summary>
    ''' Ensures this is a numeric only field
    ''' </summary>
    ''' <param name="sender">Control</param>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode2.KeyPress, _
          qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, _
          qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, qtbCode10.KeyPress
        'Ensures key presses are numeric

        If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        ' Only the characters 0 to 9 pass unless the type is Alphanumeric, so any other code type
        ' is digit-filtered too. Backspace (8) is allowed again on the next line, so that check
        ' must stay after this one.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        'Handle delete keys
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    ''' <summary>
    ''' Selects content of textbox upon entry
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
qtbCode1.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter, qtbCode10.Enter
        Dim onScreenTray As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If onScreenTray Is Nothing Then Exit Sub
        ' Selecting the whole code on entry lets typing replace it instead of being blocked by
        ' MaxLength.
        onScreenTray.SelectAll()
    End Sub


    ''' <summary>
    ''' Fills boxes from the picker's result, element 0 into box 1. Unlike SetValues, boxes past the
    ''' end of s are not cleared.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        Dim i As Integer
        Dim dta As TELTANORTextBox
        Dim strdata As String
        Dim strValue As String

        On Error Resume Next

        If s Is Nothing Then Exit Sub

        For i = 0 To s.Length - 1
            strdata = TagStart & (i + 1).ToString
            If Me.Controls.ContainsKey(strdata) Then
                dta = CType(Me.Controls.Item(strdata), TELTANORTextBox)
                strValue = s(i)
                dta.Text = strValue

                'Format numeric text
                If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then Call FormatNumericTextBox(dta)
            End If
        Next


    End Sub

    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        Dim i As Integer
        Dim strdata As String
        Dim txtBox As TELTANORTextBox

        On Error Resume Next

        ' s is resized to Count and itemCount is set, so the picker receives exactly the visible
        ' boxes. They are formatted the same way as in GetValues.
        ReDim s(Me.Count - 1)
        itemCount = Me.Count

        For i = 1 To Me.Count
            strdata = TagStart & i.ToString
            If Me.Controls.ContainsKey(strdata) Then
                txtBox = CType(Me.Controls.Item(strdata), TELTANORTextBox)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then 'Format numeric data
                        s(i - 1) = FormatNumericTextBox(txtBox)
                    Else
                        s(i - 1) = TELTANORNetBase.CoreRoutines.GetFixedLengthString(txtBox.Text, .Length, " ", .Type <> MasterfileCodeDef.CodeType.Numeric)
                    End If
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' If the icon cannot be loaded, the button is left without an image and the error is ignored.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Load pay code images
        Try
            Me.btnPayCodeSelections.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Code definitions for control group
    ''' </summary>
    Public Property CurrCodeDef As MasterfileCodeDef
        Set(value As MasterfileCodeDef)
            _currCodeDef = value
            ' The field is stored before enforcement, so the value is kept even if enforcement
            ' fails.
            EnforceDataDefinition(value)
        End Set
        Get
            Return Me._currCodeDef
        End Get
    End Property

    ''' <summary>
    ''' Data table associated with this control group
    ''' </summary>
    Public Property CurrDataTable As DataTable
        Set(value As DataTable)
            _currDataTable = value
        End Set
        Get
            Return _currDataTable
        End Get
    End Property

    ''' <summary>
    ''' Selection mode for control group
    ''' </summary>
    Public Property CurrSelectionType As MasterfileCodeSelectionType
        Set(value As MasterfileCodeSelectionType)
            _currSelectionType = value
            ' Layout re-runs on every set. Repeated calls reuse existing range labels instead of
            ' adding new ones.
            Call ChangeSelectionType(value)
        End Set
        Get
            Return _currSelectionType
        End Get
    End Property

    ''' <summary>
    ''' Ensures the correct type of data is allowed in each code box
    ''' </summary>
    ''' <param name="def"></param>
    ''' <remarks></remarks>
    Private Sub EnforceDataDefinition(ByVal def As MasterfileCodeDef)
        Dim i As Integer
        Dim strdata As String
        Dim dta As TELTANORTextBox

        Try
            For i = 1 To 10
                strdata = TagStart & i.ToString
                If Me.Controls.ContainsKey(strdata) Then
                    dta = Me.Controls.Item(strdata)
                    With dta
                        ' Alphanumeric codes align left and all others right. ContentSpec is Text
                        ' in both cases.
                        .TextAlign = CInt(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, _
                                                System.Windows.Forms.HorizontalAlignment.Left, System.Windows.Forms.HorizontalAlignment.Right))
                        .ContentSpec = CInt(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, TELTANORTextSpec.Text, TELTANORTextSpec.Text))
                        ' MaxLength follows the definition's Length and replaces the designer
                        ' value of 4. A Nothing definition throws on the first box, and the Catch
                        ' leaves every box unchanged.
                        .MaxLength = def.Length
                    End With

                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Formats the values of the control group if required
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer
        Dim strdata As String
        Dim txtBox As TELTANORTextBox

        On Error Resume Next

        With Me.CurrCodeDef
            If .Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub

            For i = 1 To Me.Count
                strdata = TagStart & i.ToString
                If Me.Controls.ContainsKey(strdata) Then
                    txtBox = Me.Controls.Item(strdata)
                    Call FormatNumericTextBox(txtBox)
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Formats values upon validation only if the code is numeric
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    qtbCode1.Validated, qtbCode2.Validated, _
    qtbCode3.Validated, qtbCode4.Validated, _
    qtbCode5.Validated, qtbCode6.Validated, _
    qtbCode7.Validated, qtbCode8.Validated, _
    qtbCode9.Validated, qtbCode10.Validated

        Dim txtBox As TELTANORTextBox

        On Error Resume Next

        With Me.CurrCodeDef
            ' Formatting on leaving a box happens only for Numeric codes.
            If .Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub

            txtBox = CType(sender, TELTANORTextBox)
            Call FormatNumericTextBox(txtBox)
        End With
    End Sub

    ''' <summary>
    ''' Raises the selector form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try

            With Me
                ' Boxes are formatted before the picker opens, so the visible text matches what
                ' SetupData hands over.
                If .CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then .FormatNumericTextBoxes(sender, e)
                ' CType between the two enums converts by underlying value. MasterfileSortMode
                ' members must therefore keep the same numeric values as
                ' frmMasterFileSelect.SortMode.
                If Me._SelectorForm IsNot Nothing Then Me._SelectorForm.Dispose()
                Me._SelectorForm = New frmMasterFileSelect("useevents", "controlgrp", .CurrDataTable, False, CType(.CurrSortMode, frmMasterFileSelect.SortMode))
                Me._SelectorForm.ShowDialog()
            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Changes the text boxes displayed depending on the selector type.
    ''' </summary>
    ''' <param name="selType"></param>
    ''' <remarks></remarks>
    Private Sub ChangeSelectionType(ByVal selType As MasterfileCodeSelectionType)

        Dim lblname As String
        Dim i As Integer
        Dim txtBox As TELTANORTextBox
        Dim isRange As Boolean
        Dim delta As Integer
        Dim totRange As Integer
        Dim boxPitch As Integer
        Dim rangeCenter As Integer
        Dim offset As Integer
        Dim index As Integer
        Dim regularSize, rangeSize As System.Drawing.Size
        Dim txtWidth As Integer
        Dim txtTop As Integer
        Dim lblTop As Integer
        Dim currLeft As Integer

        Dim lblRng As Label
        Dim j As Integer
        Dim textBoxName As String


        Try
            ' The range layout uses 740 by 26 and the regular layout 710 by 26. Either one
            ' overrides the Width set by Count, so set CurrSelectionType after Count.
            regularSize = New Size(710, 26)
            rangeSize = New Size(740, 26)

            ' Worked numbers: boxPitch 60 is the regular pitch, delta 62 is the offset of a "to"
            ' box from its pair start, totRange 124 is the pitch between pairs, and rangeCenter
            ' 168 is the first dash position.
            txtWidth = 51
            boxPitch = txtWidth + 9
            delta = boxPitch + 2
            currLeft = 117
            txtTop = 3
            rangeCenter = currLeft + txtWidth
            lblTop = 7
            totRange = 2 * txtWidth + 22
            textBoxName = "qtbCode"
            lblname = "lblRange_"

            isRange = (selType = MasterfileCodeSelectionType.Range)

            If selType = MasterfileCodeSelectionType.Range Then
                Me.Size = rangeSize
                'Range option selected
                For i = 2 To Me.Count
                    'Find the range indices
                    txtBox = CType(Me.Controls.Item(textBoxName & i.ToString), TELTANORTextBox)

                    ' Controls.Item returns Nothing for an unknown name, so the loop stops at the
                    ' first missing box. Box 1 is never moved because both loops start at 2.
                    If txtBox Is Nothing Then Exit For
                    If i Mod 2 = 0 Then
                        'Last TextBox referencing the range, so add a label between
                        With txtBox
                            ' Even boxes are the "to" end of pair i/2. For example, box 2 sits at
                            ' 117 + 62 = 179 and box 4 at 117 + 124 + 62 = 303.
                            .Location = New Point(currLeft + ((CInt(i / 2) - 1) * totRange + delta), txtTop)
                        End With

                        'Add the range label
                        index = CInt(i / 2)
                        lblname = "lblRange_" & index.ToString
                        lblRng = Nothing

                        ' Range labels are created once, named lblRange_1, lblRange_2 and so on.
                        ' After that they are only shown, hidden and raised, and their positions
                        ' are never recomputed.
                        If Me.Controls.ContainsKey(lblname) Then
                            lblRng = CType(Me.Controls.Item(lblname), Label)
                            lblRng.Visible = isRange
                            lblRng.BringToFront()
                        Else
                            ' Copies the text and font of the hidden designer label lblRange,
                            ' which serves only as a template.
                            lblRng = New Label
                            With lblRng
                                .Name = lblname
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font
                            End With
                            Me.Controls.Add(lblRng)

                            'textbox index [1..]
                            offset = rangeCenter + totRange * (index - 1)

                            ' The dash for pair 1 sits at 168, between box 1 ending at 167 and box
                            ' 2 starting at 179. The dash for pair 2 sits at 292.
                            With lblRng
                                .Location = New Point(offset, lblTop)
                                .Visible = isRange
                                .BringToFront()
                            End With
                        End If
                    Else
                        'Same sequence index, just update its location
                        With txtBox
                            ' Odd boxes start each pair, for example box 3 at 117 + 124 = 241 and
                            ' box 5 at 365. With an odd Count, the last box has no partner and no
                            ' dash.
                            .Location = New Point(currLeft + CInt(((i - 1) / 2)) * totRange, txtTop)
                        End With
                    End If

                    'bring textbox on top of everything else
                    txtBox.BringToFront()

                Next
            Else
                'Regular mode selected (show all text boxes without the label)
                For j = 2 To Me.Count
                    txtBox = CType(Me.Controls.Item(textBoxName & j.ToString), TELTANORTextBox)

                    If txtBox Is Nothing Then Exit For

                    With txtBox
                        ' The regular pitch is 60, so box 2 lands at 177 and box 3 at 237 rather
                        ' than the designer's 176 and 235.
                        .Location = New Point(currLeft + ((j - 1) * boxPitch), txtTop)
                    End With

                    ' Only labels already created by a range layout are hidden. None are created
                    ' here.
                    If j Mod 2 = 0 Then
                        index = CInt(j / 2)
                        lblname = "lblRange_" & index.ToString
                        lblRng = Nothing
                        If Me.Controls.ContainsKey(lblname) Then
                            lblRng = CType(Me.Controls.Item(lblname), Label)
                            lblRng.Visible = isRange
                        End If

                    End If
                Next

                Me.Size = regularSize
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sort mode associated with this control group.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrSortMode As MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(value As MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property
#End Region


End Class
