' Implements a user control that shows up to ten code entry boxes (qtbCode1 to qtbCode10) and a
' button that opens a modal frmMasterFileSelect picker. Count decides how many boxes are visible
' and how wide the control is. CurrCodeDef sets alignment and maximum length, and decides whether
' keystrokes are limited to digits. CurrSelectionType lays the boxes out either as evenly spaced
' singles or as pairs joined by range labels. Values go in through SetValues or the picker's
' ReturnData event and come out through GetValues or its SetupData event; numeric codes pass
' through FormatNumericTextBox on every one of these paths.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class ucBankTRType
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        On Error Resume Next
        ' Field initializers have already set _Count to 10 here, so ClearField empties all ten
        ' boxes; On Error Resume Next keeps a failure there from stopping construction.
        ClearField()


    End Sub
#Region "Public Properties"
    ''' <summary>
    ''' The DefaultValue of 10 matches the _Count initializer, so the designer treats 10 as
    ''' unchanged and does not serialize it.
    ''' </summary>
    <System.ComponentModel.Category("Custom"), System.ComponentModel.Browsable(True), System.ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal Value As Integer)
            _Count = Value
            ' Width becomes the right edge of the last visible box plus one pixel; for example, if
            ' qtbCode3 has Left 181 and Width 21, Count 3 gives a width of 203. Values outside 1
            ' to 10 leave the width untouched and fall back to 10.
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
            Dim i As Integer
            Dim ctrlName As String
            Dim txt As TELTANORTextBox
            On Error Resume Next
            If (Value <= 0) OrElse (Value > 10) Then
                _Count = 10
            End If
            ' Boxes 1 to _Count are shown and the rest hidden, so Count 4 shows qtbCode1 to
            ' qtbCode4 and hides 5 to 10; names not found in Controls are skipped.
            For i = 1 To _Count
                ctrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctrlName) Then
                    txt = Me.Controls(ctrlName)
                    txt.Visible = True
                End If
            Next i
            ' With all ten shown there is nothing left to hide.
            If _Count = 10 Then Exit Property
            For i = _Count + 1 To 10
                ctrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctrlName) Then
                    txt = Me.Controls(ctrlName)
                    txt.Visible = False
                End If
            Next i
        End Set
    End Property
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = Value
            ' EnforceDataDefinition only changes alignment and MaxLength. The key filter,
            ' formatting and padding read this property each time they run, so changing it does
            ' not reformat text already in the boxes.
            EnforceDataDefinition(Value)
        End Set
    End Property
    ''' <summary>
    ''' Handed to the picker form on each button click; the control itself never reads its rows.
    ''' </summary>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal Value As DataTable)
            _currDataTable = Value
        End Set
    End Property
    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = Value
            ' ChangeSelectionType lays out only boxes 2 to Count and then fixes the size, so Count
            ' should be set first. Setting Count afterwards replaces the width with one taken from
            ' the new box positions.
            ChangeSelectionType(Value)
        End Set
    End Property
    ''' <summary>
    ''' Only forwarded to the picker form.
    ''' </summary>
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = Value
        End Set
    End Property
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Clears all ten boxes regardless of Count, so hidden boxes are emptied as well.
    ''' </summary>
    Public Sub ClearField()
        Dim textBoxes() As String
        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox

        On Error Resume Next
        ReDim textBoxes(Count - 1)

        For i = 1 To 10
            ctrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctrlName) Then
                txtBox = Me.Controls(ctrlName)
                txtBox.Clear()
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Values map by position, values(0) to qtbCode1. Entries past the tenth have no box and are
    ''' ignored, and the loop does not stop at Count, so hidden boxes can receive text. Any
    ''' exception ends the loop silently, leaving the remaining boxes empty.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()
        ' A Nothing array still leaves every box cleared by the call above.
        If values Is Nothing Then Exit Sub
        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox
        Dim currVal As String
        Try
            For i = 1 To values.Length
                ctrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctrlName) Then
                    txtBox = Me.Controls(ctrlName)
                    currVal = values(i - 1)
                    txtBox.Text = currVal
                    If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(txtBox)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns exactly Count entries. Numeric codes pass through FormatNumericTextBox; text codes
    ''' are padded with spaces to CurrCodeDef.Length unless padvalues is False.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()

        Dim retVals() As String
        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox

        ' With On Error Resume Next, an index whose box is missing or fails to format stays
        ' Nothing in the result instead of raising.
        On Error Resume Next
        ReDim retVals(Count - 1)
        For i = 1 To Count
            ctrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctrlName) Then
                txtBox = Me.Controls(ctrlName)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        retVals(i - 1) = FormatNumericTextBox(txtBox)
                    Else
                        If padvalues Then
                            retVals(i - 1) = CoreRoutines.GetFixedLengthString(txtBox.Text, .Length, " "c, True)
                        Else
                            ' Unpadded text is returned exactly as typed, with no trimming.
                            retVals(i - 1) = txtBox.Text
                        End If
                    End If
                End With
            End If
        Next i
        Return retVals
    End Function
#End Region
#Region "Private Methods/Functions"
    ''' <summary>
    ''' Applies to every code type except Alphanumeric. Character codes 48 to 57 are the digits 0 to
    ''' 9, and anything else is suppressed by setting Handled.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, qtbCode10.KeyPress
        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (code 8) is below 48 and was just suppressed, so it is re-allowed here to keep
        ' deletion working. Other control characters such as Ctrl+V (code 22) stay blocked.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting all on focus makes typing replace the existing code rather than append to it,
    ''' which would otherwise be refused once a box is at MaxLength.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles qtbCode1.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter, qtbCode10.Enter
        Dim txtBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txtBox Is Nothing Then Exit Sub
        txtBox.SelectAll()
    End Sub
    ''' <summary>
    ''' Receives the picker's chosen codes, s(0) into qtbCode1 and so on. The loop follows s.Length
    ''' rather than Count, so a longer result can fill hidden boxes. Boxes beyond the end of s keep
    ''' their old text because, unlike SetValues, nothing clears them first.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox

        On Error Resume Next
        If s Is Nothing Then Exit Sub
        For i = 0 To s.Length - 1
            ctrlName = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(ctrlName) Then
                txtBox = Me.Controls(ctrlName)
                txtBox.Text = s(i)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(txtBox)
                    End If
                End With
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Supplies the picker with the current entries through the ByRef arguments. s is resized to
    ''' exactly Count and itemCount is set to match, with the same formatting and padding as
    ''' GetValues with padding on.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox

        On Error Resume Next
        ReDim s(Count - 1)
        itemCount = Count
        For i = 1 To Count
            ctrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctrlName) Then
                txtBox = Me.Controls(ctrlName)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(txtBox)
                    Else
                        s(i - 1) = CoreRoutines.GetFixedLengthString(txtBox.Text, .Length, " "c, True)
                    End If
                End With
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Swaps the button caption for an icon. If loading the icon throws, Text is never cleared, so
    ''' the designer caption stays visible.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applied to all ten boxes, hidden or not, so a later change to Count needs no second pass.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox

        Try
            For i = 1 To 10
                ctrlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctrlName) Then
                    txtBox = Me.Controls(ctrlName)
                    With txtBox
                        ' Alphanumeric codes align left; every other type aligns right.
                        .TextAlign = CInt(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                        HorizontalAlignment.Left, HorizontalAlignment.Right))
                        .ContentSpec = CInt(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                        TELTANORTextSpec.Alphanumeric, TELTANORTextSpec.Alphanumeric))
                        ' MaxLength equals the definition's Length, the same width GetValues pads
                        ' text codes to, so a padded value is never shorter than a full entry.
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Takes event-handler arguments but is called directly from the button click. It formats only
    ''' the first Count boxes and returns at once for non-numeric definitions.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub

        Dim i As Integer
        Dim ctrlName As String
        Dim txtBox As TELTANORTextBox

        For i = 1 To Count
            ctrlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctrlName) Then
                txtBox = Me.Controls(ctrlName)
                FormatNumericTextBox(txtBox)
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Passes a numeric box through FormatNumericTextBox as soon as the user leaves it. On Error
    ''' Resume Next absorbs a sender that is not a TELTANORTextBox.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles qtbCode1.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, qtbCode10.Validated
        Dim txtbox As TELTANORTextBox
        On Error Resume Next
        If CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        txtbox = DirectCast(sender, TELTANORTextBox)
        FormatNumericTextBox(txtbox)

    End Sub
    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                ' Formatting first normalises the visible boxes before the picker opens.
                FormatNumericTextBoxes(sender, e)
            End If
            ' Assigning the WithEvents field connects the SetupData and ReturnData handlers to
            ' this new instance. The data table and sort mode come from the current property
            ' values.
            _SelectorForm = New frmMasterFileSelect("useevents", "banktr", CurrDataTable, False, CurrSortMode)
            _SelectorForm.ShowDialog()
            ' Disposed once the modal dialog closes; the field keeps referring to the disposed
            ' form until the next click replaces it.
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Dim opSelState As Boolean
        Dim lblText As String
        Dim normSize As System.Drawing.Size = New System.Drawing.Size(409, 26)
        Dim maxSize As System.Drawing.Size = New System.Drawing.Size(454, 26)
        Dim rangeSpace, contWidth, spaceWidth, startLeft, startTop, xPos As Integer

        Dim txtControl As TELTANORTextBox
        Dim controlName As String
        Dim cont As Integer
        Dim lbl As Label
        Dim lblName As String
        Dim X As Integer
        Dim Y As Integer

        Try
            ' Pixel layout values: contWidth 21, list pitch spaceWidth 30, and rangeSpace 32, the
            ' offset of a pair's second box. X is 2*21+22 = 64, the pitch between pairs, and xPos
            ' 138 with Y 7 places the first range label.
            contWidth = 21 'contiguous width
            spaceWidth = contWidth + 9 'white space between contiguous paycodes
            rangeSpace = spaceWidth + 2
            startLeft = 117
            startTop = 3
            xPos = startLeft + contWidth
            X = 2 * contWidth + 22
            Y = 7
            controlName = "qtbCode"
            lblText = "lblRange_"
            opSelState = (selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range)

            ' Range mode pairs the boxes as (1,2), (3,4) and so on. Box 1 is never moved and keeps
            ' its designer position.
            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                Me.Size = maxSize
                Dim ctr As Integer = 2
                Dim ctrControlCnt As Integer = Me.Count
                While ctr <= ctrControlCnt
                    txtControl = Me.Controls(controlName & ctr.ToString)
                    ' Indexing Controls by a name that is not found returns Nothing, so a missing
                    ' box ends the layout early by jumping to RangeOK.
                    If txtControl Is Nothing Then GoTo RangeOK
                    If ctr Mod 2 = 0 Then
                        ' Even box n goes to 117 + (n/2 - 1)*64 + 32, so box 2 lands at 149 and
                        ' box 4 at 213.
                        txtControl.Location = New System.Drawing.Point(startLeft + ((CInt(ctr / 2) - 1) * X + rangeSpace), startTop)
                        cont = CInt(ctr / 2)
                        lblName = lblText & cont.ToString
                        lbl = Nothing
                        ' Label lblRange_k sits inside pair k. It is reused if it exists,
                        ' otherwise it is created once with lblRange's text and font, so switching
                        ' modes repeatedly adds no duplicates.
                        If Me.Controls.ContainsKey(lblName) Then
                            lbl = Me.Controls(lblName)
                            lbl.Visible = opSelState
                            lbl.BringToFront()
                        Else
                            lbl = New Windows.Forms.Label
                            With lbl
                                .Name = lblName
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font
                            End With
                            Me.Controls.Add(lbl)
                            ' Label 1 lands at x 138 and label 2 at 202, each 11 pixels left of
                            ' its pair's second box.
                            lbl.Location = New System.Drawing.Point(xPos + (X * (cont - 1)), Y)
                            lbl.Visible = opSelState
                            lbl.BringToFront()
                        End If
                    Else
                        ' Odd box n goes to 117 + ((n - 1)/2)*64, so box 3 lands at 181 and box 5
                        ' at 245.
                        txtControl.Location = New System.Drawing.Point(startLeft + CInt((ctr - 1) / 2) * X, startTop)
                    End If
                    ' The box is raised after its label, so the box draws on top where the two
                    ' overlap.
                    txtControl.BringToFront()
                    ctr += 1
                End While
            Else
                ' List mode spaces the boxes 30 pixels apart from 117, putting box 2 at 147 and
                ' box 3 at 177. Existing range labels are hidden and no new ones are created.
                For ctr As Integer = 2 To Me.Count
                    txtControl = Me.Controls(controlName & ctr.ToString)
                    If txtControl Is Nothing Then Exit For
                    txtControl.Location = New System.Drawing.Point(startLeft + (ctr - 1) * spaceWidth, startTop)
                    If ctr Mod 2 = 0 Then
                        cont = CInt((ctr / 2))
                        lblName = lblText & cont.ToString
                        lbl = Nothing
                        If Me.Controls.ContainsKey(lblName) Then
                            lbl = Me.Controls(lblName)
                            lbl.Visible = opSelState
                        End If
                    End If
                Next
                ' The fixed size replaces any width Count set earlier.
                Me.Size = normSize
            End If
RangeOK:
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Private Class Variables"
    ''' <summary>
    ''' Starts at 10 so every box is visible before Count is ever assigned.
    ''' </summary>
    Private _Count As Integer = 10
    Dim _currDataTable As DataTable
    Dim _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Dim _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Dim _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
#End Region
#Region "Private Controls/Components/Forms"
    ''' <summary>
    ''' WithEvents binds the SetupData and ReturnData handlers to whichever instance is currently
    ''' assigned.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
#End Region

End Class
