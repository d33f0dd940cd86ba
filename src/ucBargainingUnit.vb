' Shows up to ten code text boxes, qtbCode1 to qtbCode10, plus a button that opens a master-file
' selection dialog, and moves code values between those boxes, string arrays and the dialog.
' CurrCodeDef drives the behaviour: its Type decides whether keys are limited to digits and
' whether values go through FormatNumericTextBox, and its Length sets each box's MaxLength and the
' pad width for alphanumeric values. Count limits how many boxes are shown and read.
' CurrSelectionType lays the boxes out as single codes or as from-to pairs. The dialog is wired
' through events: SetupData pulls the current values out, and ReturnData pushes the chosen values
' back in.
Imports TELNEZA.frmEmployeeAdvancedSearchEx
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucBargainingUnit

    Public Sub New()
        InitializeComponent()
        ' Errors while clearing are swallowed, so construction still finishes.
        On Error Resume Next
        Me.ClearField()
    End Sub

#Region " Properties "

    ''' <summary>
    ''' Declared WithEvents so the dialog's ReturnData and SetupData events reach the handlers
    ''' below. It holds a form only while btnPayCodeSelections_Click is showing the dialog.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Makes the control wide enough to end one pixel past the last visible box. For example, Count
    ''' = 3 gives qtbCode3.Left + qtbCode3.Width + 1. It then shows boxes 1 to _Count and hides the
    ''' rest.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Custom")> _
    <System.ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return Me._Count
        End Get
        Set(ByVal value As Integer)
            Me._Count = value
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
            On Error Resume Next
            ' Zero, negative or over-ten values leave _Count at 10, so the loops below then show
            ' all ten boxes.
            If value <= 0 OrElse value > 10 Then
                _Count = 10
            End If
            For i As Integer = 1 To _Count
                Dim txt As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(txt) Then
                    Dim txtQtb As TELTANORTextBox = Me.Controls(txt)
                    txtQtb.Visible = True
                End If
            Next
            ' With all ten shown there is nothing to hide. Otherwise, Count = 4 hides qtbCode5 to
            ' qtbCode10.
            If _Count = 10 Then Exit Property
            For i As Integer = _Count + 1 To 10 '4.0.4 QC# 12831
                Dim txt As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(txt) Then
                    Dim txtQtb As TELTANORTextBox = Me.Controls(txt)
                    txtQtb.Visible = False
                End If
            Next
        End Set
    End Property


    ''' <summary>
    ''' Matches the DefaultValue(10) attribute on Count.
    ''' </summary>
    Private _Count As Integer = 10

    ''' <summary>
    ''' Clears all ten boxes whatever Count is, so hidden boxes keep no text if Count is raised
    ''' later.
    ''' </summary>
    Public Sub ClearField()
        On Error Resume Next
        Dim Field As String
        Dim arr(0 To _Count - 1) As String
        For i As Integer = 1 To 10 'Applying the change to the complete group of sub textboxes. 10 is the maximum accepted.
            Field = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(Field) Then
                Dim AllinTextBox As TELTANORTextBox = Me.Controls(Field)
                AllinTextBox.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears first, so boxes past values.Length end up empty. values(i - 1) goes into qtbCode i,
    ''' and entries past the tenth find no control and are skipped. Any exception stops the loop
    ''' silently and leaves the boxes filled so far.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        Me.ClearField()
        If values Is Nothing Then Exit Sub
        Try
            For i As Integer = 1 To values.Length
                Dim field As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(field) Then
                    Dim contCode As TELTANORTextBox = Me.Controls(field)
                    Dim fieldValue As String = values(i - 1)
                    contCode.Text = fieldValue
                    If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBox(contCode)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns exactly Count entries, read from the first Count boxes. Numeric codes take
    ''' FormatNumericTextBox's result. Alphanumeric codes are passed through
    ''' CoreRoutines.GetFixedLengthString with CurrCodeDef.Length and a space fill when padvalues is
    ''' True, and returned raw otherwise. With Count = 3, the array holds boxes 1 to 3.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        Dim arr(0 To Me.Count - 1) As String

        For i As Integer = 1 To Me.Count
            Dim field As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(field) Then
                Dim contCode As TELTANORTextBox = Me.Controls(field)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        arr(i - 1) = FormatNumericTextBox(contCode)
                    Else
                        If padvalues Then
                            arr(i - 1) = CoreRoutines.GetFixedLengthString(contCode.Text, Me.CurrCodeDef.Length, " "c, True)
                        Else
                            arr(i - 1) = contCode.Text
                        End If
                    End If
                End With
            End If
        Next
        Return arr
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, qtbCode10.KeyPress
        If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub

        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    ''' <summary>
    ''' Selects all existing text on entry, so typing replaces the code instead of appending to it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter, qtbCode10.Enter
        Dim contCode2 As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If contCode2 Is Nothing Then Exit Sub
        contCode2.SelectAll()
    End Sub

    ''' <summary>
    ''' Writes s(i) into qtbCode(i + 1). Unlike SetValues it does not clear first, so boxes past
    ''' s.Length keep their old text. Entries past the tenth find no box and are skipped.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Return
        For i As Integer = 0 To s.Length - 1
            Dim txt As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(txt) Then
                Dim txtQtb As TELTANORTextBox = Me.Controls(txt)
                txtQtb.Text = s(i)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBox(txtQtb)
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hands the dialog the current codes as a new Count-sized array, plus itemCount. Each entry is
    ''' formatted the same way as GetValues with padding on.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ReDim s(0 To Me.Count - 1)
        itemCount = Me.Count
        For i As Integer = 1 To Me.Count
            Dim txt As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(txt) Then
                Dim txtQtb As TELTANORTextBox = Me.Controls(txt)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(txtQtb)
                    Else
                        s(i - 1) = CoreRoutines.GetFixedLengthString(txtQtb.Text, Me.CurrCodeDef.Length, " "c, True)
                    End If
                End With
            End If
        Next
    End Sub

#End Region

#Region " Form Design and Display "

    ''' <summary>
    ''' Puts the icon on the selector button and blanks its text so only the image shows. A failure
    ''' leaves the designer's appearance.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception : End Try
    End Sub

#End Region

#Region " General Properties "

    ''' <summary>
    ''' Setting the definition immediately reapplies alignment and MaxLength to all ten boxes.
    ''' </summary>
    Public Property CurrCodeDef() As MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As MasterfileCodeDef)
            _currCodeDef = value
            Me.EnforceDataDefinition(value)
        End Set
    End Property

    Public Property CurrDataTable() As System.Data.DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As System.Data.DataTable)
            _currDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the type immediately rearranges the boxes and range labels.
    ''' </summary>
    Public Property CurrSelectionType() As MasterfileCodeSelectionType
        Get
            Return Me._currSelectionType
        End Get
        Set(ByVal value As MasterfileCodeSelectionType)
            _currSelectionType = value
            Me.ChangeSelectionType(value)
        End Set
    End Property

#End Region

#Region " Class Data Members "
    ''' <summary>
    ''' Handed to the selection dialog as its data source when the button is clicked.
    ''' </summary>
    Private _currDataTable As DataTable
    Private _currSelectionType As MasterfileCodeSelectionType '4.0.4 QC# 12831
    Private _currCodeDef As MasterfileCodeDef
    ''' <summary>
    ''' Read only through CurrSortMode and passed to the dialog constructor.
    ''' </summary>
    Private _currSortMode As MasterfileSortMode
#End Region

#Region " Data Control "

    ''' <summary>
    ''' Alphanumeric codes are left-aligned and all other types right-aligned, and MaxLength becomes
    ''' def.Length. This covers all ten boxes regardless of Count. Any exception, such as a null
    ''' def, is swallowed partway through.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As MasterfileCodeDef)
        Try
            For i As Integer = 1 To 10 '4.04 issue 8844 change number to accepted limit
                Dim field As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(field) Then
                    Dim contCode As TELTANORTextBox = Me.Controls(field)
                    With contCode
                        .TextAlign = CType(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right), HorizontalAlignment)
                        .ContentSpec = CType(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Standard), TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only acts for Numeric codes. It reformats the first Count boxes through
    ''' modGlobal.FormatNumericTextBox and is called before the dialog opens.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        'CC-53630: This value needs to be txt not field or give an error
        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For i As Integer = 1 To Me.Count
            Dim txt As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(txt) Then
                Dim txtQtb As TELTANORTextBox = Me.Controls(txt)
                modGlobal.FormatNumericTextBox(txtQtb)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reformats a numeric box once focus leaves it and validation passes. Alphanumeric boxes are
    ''' left as typed.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, qtbCode10.Validated
        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim t As TELTANORTextBox = sender
        FormatNumericTextBox(t)
    End Sub

    ''' <summary>
    ''' Creates the dialog with CurrDataTable and CurrSortMode and shows it modally. SetupData and
    ''' ReturnData fire while ShowDialog runs. The form is then disposed and the field cleared, so
    ''' no handler stays attached.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(sender As Object, e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try

            If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBoxes(sender, e)
            _SelectorForm = New frmMasterFileSelect("useevents", "bargainingunit", Me.CurrDataTable, False, Me.CurrSortMode)
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
            _SelectorForm = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChangeSelectionType(ByVal selType As MasterfileCodeSelectionType)
        '4.0.4 QC# 12831
        Try
            ' The sizes and offsets below set the layout. codeWidth 21 gives codeControlSpacing
            ' 30, firstTextPos 32, rangeControlFirstPos 138 and pairPitch 64. qtbCode1 is never
            ' moved and sits at the start of the first slot.
            Dim singleSize As New Size(409, 26)
            Dim rangeSize As New Size(454, 26)
            Dim codeWidth As Integer = 21
            Dim codeControlSpacing As Integer = codeWidth + 9
            Dim firstTextPos As Integer = codeControlSpacing + 2
            Dim firstCodeLeftPos As Integer = 117
            Dim rangeCodeTop As Integer = 3
            Dim rangeControlTop As Integer = 7
            Dim rangeControlFirstPos As Integer = firstCodeLeftPos + codeWidth
            Dim pairPitch As Integer = 2 * codeWidth + 22


            Dim simpleStart As String = "qtbCode"
            Dim rangeStart As String = "lblRange_"
            ' Range labels are shown only in Range mode and hidden in the single layout.
            Dim rangeVisible As Boolean = (selType = MasterfileCodeSelectionType.Range)

            If selType = MasterfileCodeSelectionType.Range Then
                Me.Size = rangeSize
                ' In Range mode, an odd position starts a pair and the next even one is its
                ' partner. Odd n sits at 117 + CInt((n - 1) / 2) * 64, so qtbCode3 is at 181 and
                ' qtbCode5 at 245. Even n sits at 117 + (n / 2 - 1) * 64 + 32, so qtbCode2 is at
                ' 149 and qtbCode4 at 213. The string indexer returns Nothing for a missing name,
                ' so the loop stops at the first absent box.
                For logicalPos As Integer = 2 To 10
                    Dim ctlName As String = simpleStart & logicalPos.ToString
                    Dim thisCtl As TELTANORTextBox = Me.Controls(ctlName)
                    If thisCtl Is Nothing Then Exit For
                    If logicalPos Mod 2 = 0 Then
                        thisCtl.Location = New System.Drawing.Point(firstCodeLeftPos + ((CInt(logicalPos / 2) - 1) * pairPitch + firstTextPos), rangeCodeTop)
                        Dim phyRangeNumber As Integer = logicalPos / 2
                        ' Range label k sits between the two boxes of pair k, at 138 + 64 * (k -
                        ' 1). Label 1 is at 138, between qtbCode1 and qtbCode2 at 149.
                        Dim phyRangeLabelName As String = rangeStart & phyRangeNumber.ToString
                        Dim thisRangeLbl As Label = Nothing
                        If Me.Controls.ContainsKey(phyRangeLabelName) Then
                            thisRangeLbl = Me.Controls(phyRangeLabelName)
                            thisRangeLbl.Visible = rangeVisible
                            thisRangeLbl.BringToFront()
                        Else
                            ' The first Range layout creates each lblRange_k, copying text and
                            ' font from lblRange. Later calls find and reuse it by name.
                            thisRangeLbl = New Label
                            With thisRangeLbl
                                .Name = phyRangeLabelName
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With
                            Me.Controls.Add(thisRangeLbl)
                            With thisRangeLbl
                                .Location = New System.Drawing.Point(rangeControlFirstPos + pairPitch * (phyRangeNumber - 1), rangeControlTop)
                                .Visible = rangeVisible
                                .BringToFront()
                            End With
                        End If
                    Else
                        thisCtl.Location = New System.Drawing.Point(firstCodeLeftPos + CInt((logicalPos - 1) / 2) * pairPitch, rangeCodeTop)
                    End If
                    thisCtl.BringToFront()
                Next
            Else 'simpleStart - maybe you'll want to revise the order of controls... hard to do  as I ordered the displaying index reversed via page
                ' The single layout spaces boxes 30 apart from 117. qtbCode2 lands at 147 and
                ' qtbCode10 at 387. Any range labels already created are hidden rather than
                ' removed.
                For logicalPos As Integer = 2 To 10
                    Dim ctlName As String = simpleStart & logicalPos.ToString
                    Dim thisCtl As TELTANORTextBox = Me.Controls(ctlName)
                    If thisCtl Is Nothing Then Exit For
                    thisCtl.Location = New System.Drawing.Point(firstCodeLeftPos + (logicalPos - 1) * codeControlSpacing, rangeCodeTop)
                    If logicalPos Mod 2 = 0 Then
                        Dim phyRangeNumber As Integer = logicalPos / 2
                        Dim phyRangeLabelName As String = rangeStart & phyRangeNumber.ToString
                        Dim thisRangeLbl As Label = Nothing
                        If Me.Controls.ContainsKey(phyRangeLabelName) Then
                            thisRangeLbl = Me.Controls(phyRangeLabelName)
                            thisRangeLbl.Visible = rangeVisible
                        End If
                    End If
                Next
                Me.Size = singleSize
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Stored only, and passed to the selection dialog when it is created.
    ''' </summary>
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
