' A user control that holds up to ten code text boxes named qtbCode1 to qtbCode10, shows the first
' Count of them, and moves their values in and out as string arrays. CurrCodeDef sets each box's
' alignment and maximum length, and decides whether keys are filtered and values reformatted as
' numbers. CurrSelectionType lays the boxes out either in one row or as pairs joined by
' "lblRange_n" labels cloned from lblRange. The button opens a frmMasterFileSelect dialog over
' CurrDataTable, which pulls the current values through SetupData and pushes picked values back
' through ReturnData. Set Count before CurrSelectionType, since the layout walks boxes 2 to Count
' and then overrides the width that Count set.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELNEZA.modGlobal
Imports TELNEZA.frmEmployeeAdvancedSearchEx


Public Class ucJobCode

#Region " Code Masterfile Selection Pop Up Form "

    ''' <summary>
    ''' Created anew on each button click. Its ReturnData and SetupData events reach the handlers
    ''' below only while this field refers to the open dialog.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

#End Region



#Region " --- Priv Class Vars "

#End Region

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        On Error Resume Next
        ' Runs while Count is still at its default of 10, so all ten boxes start empty. On Error
        ' Resume Next skips any box that fails to clear.
        Me.ClearField()
    End Sub

#Region " Property Methods "

    ''' <summary>
    ''' The DefaultValue of 10 matches the field initializer, so the designer only serializes other
    ''' counts.
    ''' </summary>
    <System.ComponentModel.DefaultValue(10)> _
    <System.ComponentModel.Category("Custom")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal iValue As Integer)
            _Count = iValue

            ' Width ends one pixel past the right edge of the last shown box, e.g. Count 3 gives
            ' qtbCode3.Left + qtbCode3.Width + 1. For a value outside 1 to 10 the width is left as
            ' it was and the count falls back to 10.
            Select Case iValue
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
            ' This repeats the fallback, so 0 or 11 still shows all ten boxes.
            If iValue <= 0 OrElse iValue > 10 Then
                _Count = 10
            End If
            Dim iCount As Integer
            ' Boxes 1 to Count are made visible and the rest hidden. For example, Count 4 shows
            ' boxes 1 to 4 and hides boxes 5 to 10.
            For iCount = 1 To _Count
                Dim tName As String = "qtbCode" & iCount.ToString
                If Me.Controls.ContainsKey(tName) = True Then
                    Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                    currCtrl.Visible = True
                End If
            Next
            If _Count = 10 Then Exit Property
            For i = _Count + 1 To 10
                Dim tName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(tName) = True Then
                    Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                    currCtrl.Visible = False
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Backing field for Count. It starts at 10, so every box is in use until Count is set.
    ''' </summary>
    Private _Count As Integer = 10

#End Region

#Region " Public "

    Public Sub ClearField()
        On Error Resume Next
        Dim values(Me.Count - 1) As String
        Dim i As Integer
        ' Clears all ten boxes, hidden ones included, not just the first Count.
        For i = 1 To 10
            Dim tName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(tName) = True Then
                Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                currCtrl.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the values of the usercontrol using the given parameters
    ''' </summary>
    Public Sub SetValues(ByVal values As String())
        ' Clears first, so boxes past the end of values come out empty rather than keeping old
        ' text.
        ClearField()
        If values Is Nothing Then Exit Sub
        Try
            Dim iCount As Integer = 1
            ' Loops over values.Length, not Count. Entries past the tenth find no control and are
            ' skipped, and entries for hidden boxes are still written. An exception ends the loop
            ' silently, leaving later boxes empty.
            For iCount = 1 To values.Length
                Dim tName As String = "qtbCode" & iCount.ToString
                If Me.Controls.ContainsKey(tName) = True Then
                    Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                    Dim CodeValue As String = values(iCount - 1)
                    currCtrl.Text = CodeValue
                    If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBox(currCtrl)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        ' Returns only the first Count boxes. Numeric codes come back formatted. Other codes are
        ' passed through GetFixedLengthString with the definition's Length when padvalues is True.
        Dim values(Me.Count - 1) As String
        ' A box whose name is missing leaves its slot as Nothing. On Error Resume Next carries on
        ' past a failing box, so its slot may stay unset.
        For i = 1 To Me.Count
            Dim tName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(tName) = True Then
                Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        values(i - 1) = FormatNumericTextBox(currCtrl)
                    Else
                        If padvalues Then
                            values(i - 1) = CoreRoutines.GetFixedLengthString(currCtrl.Text, .Length, " "c, True)
                        Else
                            values(i - 1) = currCtrl.Text
                        End If
                    End If
                End With
            End If
        Next
        Return values
    End Function

#End Region

#Region " TextBox Event Handlers "

    '=======================================================================================
    '   FUNCTION    : NumericKeyPressCheck
    '=======================================================================================
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode10.KeyPress, qtbCode2.KeyPress, _
                                        qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, _
                                        qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, _
                                        qtbCode9.KeyPress


        ' Alphanumeric codes accept any key. Every other type accepts only the digits 0 to 9
        ' (codes 48 to 57) and backspace.
        If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Alphanumeric Then
            Exit Sub
        End If

        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (code 8) was rejected by the digit range check above, so it is let through
        ' again here.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode10.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter
        Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If qtb Is Nothing Then Exit Sub
        ' Selecting all on entry makes typing replace the whole code instead of appending to it.
        qtb.SelectAll()
    End Sub


#End Region

#Region " Code Masterfile Selection Pop Up Form Event Handlers "

    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        ' s(0) goes to box 1, s(1) to box 2, and so on. Unlike SetValues, boxes are not cleared
        ' first, so a shorter array leaves later boxes unchanged.
        If s Is Nothing Then Exit Sub

        Dim i As Integer
        For i = 0 To s.Length - 1
            Dim tName As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(tName) = True Then
                Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                currCtrl.Text = s(i)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(currCtrl)
                    End If
                End With
            End If
        Next
    End Sub

    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ' The ByRef array is resized to Count and itemCount reports the same number back to the
        ' dialog. Non-numeric values are always padded to the definition's Length here, whatever
        ' GetValues would do.
        ReDim s(Me.Count - 1)
        itemCount = Me.Count

        Dim i As Integer
        For i = 1 To Me.Count
            Dim tName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(tName) = True Then
                Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                With Me.CurrCodeDef
                    If .Type = MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(currCtrl)
                    Else
                        s(i - 1) = CoreRoutines.GetFixedLengthString(currCtrl.Text, .Length, " "c, True)
                    End If
                End With
            End If
        Next
    End Sub

#End Region

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Puts the icon on the button and blanks its text. If the icon cannot be loaded, the
            ' exception is swallowed and the button keeps its designer text.
            Me.btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The setter applies the new definition to all ten boxes straight away. Values already typed
    ''' are not reformatted until the next validation or button click.
    ''' </summary>
    Public Property CurrCodeDef() As MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal Value As MasterfileCodeDef)
            _currCodeDef = Value
            Me.EnforceDataDefinition(Value)
        End Set
    End Property

    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal Value As DataTable)
            _currDataTable = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter re-lays out the boxes and labels every time it is assigned.
    ''' </summary>
    Public Property CurrSelectionType() As MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal Value As MasterfileCodeSelectionType)
            _currSelectionType = Value
            Me.ChangeSelectionType(Value)
        End Set
    End Property


    Private Sub EnforceDataDefinition(ByVal def As MasterfileCodeDef)

        Try

            For iCount As Integer = 1 To 10

                Dim tName As String = "qtbCode" & iCount.ToString
                If Me.Controls.ContainsKey(tName) = True Then
                    Dim currCtrl As TELTANORTextBox = Me.Controls(tName)

                    ' Alphanumeric codes align left and all other types align right.
                    currCtrl.TextAlign = CType(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right), HorizontalAlignment)
                    currCtrl.ContentSpec = CType(IIf(def.Type = MasterfileCodeDef.CodeType.Alphanumeric, TELTANORTextSpec.Alphanumeric, TELTANORTextSpec.Alphanumeric), TELTANORTextSpec)
                    ' MaxLength comes from the definition's Length, so typing is capped at that
                    ' many characters.
                    currCtrl.MaxLength = def.Length

                End If

            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Formats only the first Count boxes and does nothing for non-numeric definitions. It is
    ''' called directly from the button click, not wired to an event.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For iCount As Integer = 1 To Me.Count
            Dim tName As String = "qtbCode" & iCount.ToString
            If Me.Controls.ContainsKey(tName) = True Then
                Dim currCtrl As TELTANORTextBox = Me.Controls(tName)
                modGlobal.FormatNumericTextBox(currCtrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reformats each numeric box as soon as it passes validation, so focus leaving a box tidies
    ''' its value.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, qtbCode10.Validated
        On Error Resume Next
        If Me.CurrCodeDef.Type <> MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim ctrl As TELTANORTextBox = sender
        modGlobal.FormatNumericTextBox(ctrl)
    End Sub

#Region " Select Codes "

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            If Me.CurrCodeDef.Type = MasterfileCodeDef.CodeType.Numeric Then
                ' Reformats the visible numeric boxes before the dialog reads them.
                Me.FormatNumericTextBoxes(sender, e)
            End If

            ' The dialog gets CurrDataTable as it is, and CurrSortMode cast to the dialog's own
            ' SortMode type.
            _SelectorForm = New frmMasterFileSelect("useevents", "jobcode", Me.CurrDataTable, False, CType(Me.CurrSortMode, frmMasterFileSelect.SortMode))
            ' ShowDialog blocks until the dialog closes. Afterwards the field is set to Nothing,
            ' which detaches the WithEvents handlers until the next click.
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
            _SelectorForm = Nothing
        Catch ex As Exception

        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' Backing fields for the Curr properties. Only _currCodeDef and _currSelectionType trigger
    ''' work when set.
    ''' </summary>
    Private _currCodeDef As MasterfileCodeDef
    Private _currDataTable As DataTable

    Private _currSelectionType As MasterfileCodeSelectionType
    Private _currSortMode As MasterfileSortMode

#End Region

    Private Sub ChangeSelectionType(ByVal selType As MasterfileCodeSelectionType)


        Try
            ' The fixed sizes and offsets give these derived values: code offset 51, box offset
            ' 53, label left 159, and pair offset 106. Box 1 is never moved.
            Dim baseSizeSingle As New Size(619, 26)
            Dim baseSizeRange As New Size(660, 26)

            Dim baseCodeWidth As Integer = 42
            Dim basecodeoffset As Integer = baseCodeWidth + 9
            Dim tboffset As Integer = basecodeoffset + 2
            Dim baseTbLeft As Integer = 117
            Dim tbTop As Integer = 3
            Dim lblLeft As Integer = baseTbLeft + baseCodeWidth
            Dim lblTop As Integer = 7
            Dim lblOffset As Integer = (baseCodeWidth * 2) + 22

            Dim baseTBName As String = "qtbCode"
            Dim baseLBLName As String = "lblRange_"
            Dim currLblName As String

            Dim currShow As Boolean = (selType = MasterfileCodeSelectionType.Range)

            If selType = MasterfileCodeSelectionType.Range Then

                '/ Change the given size of the control into the size of the double length
                Me.Size = baseSizeRange

                For i As Integer = 2 To Me.Count

                    ' The string indexer returns Nothing for a missing name. In range mode that
                    ' ends the whole method after Size has already changed.
                    Dim currControl As TELTANORTextBox = CType(Me.Controls(baseTBName & i.ToString), TELTANORTextBox)

                    If currControl Is Nothing Then
                        Exit Sub
                    End If

                    If i Mod 2 = 0 Then
                        ' Even boxes are placed at 117 + (i/2 - 1) * 106 + 53, so box 2 sits at
                        ' 170 and box 4 at 276. Odd boxes are placed at 117 + ((i-1)/2) * 106, so
                        ' box 3 sits at 223 and box 5 at 329.
                        currControl.Location = New System.Drawing.Point(baseTbLeft + (CType((i / 2), Integer) - 1) * lblOffset + tboffset, tbTop)

                        '/ Calculate the label's side

                        ' Get the number of label to be added

                        Dim currNoLabel As Integer = (i / 2)

                        currLblName = baseLBLName & currNoLabel.ToString

                        Dim currLabel As Label = Nothing

                        If Me.Controls.ContainsKey(currLblName) Then

                            currLabel = CType(Me.Controls(currLblName), Label)
                            currLabel.Visible = currShow
                            currLabel.BringToFront()

                        Else

                            ' The label is created only on the first range layout. Later calls
                            ' find it by name and only toggle and raise it.
                            currLabel = New Label

                            With currLabel

                                .Name = currLblName
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font

                            End With

                            ' The label is added before it is placed. BringToFront keeps it above
                            ' any box it overlaps.
                            Me.Controls.Add(currLabel)

                            With currLabel

                                ' Label n is placed at 159 + 106 * (n - 1), so label 1 sits at 159
                                ' just right of box 1, and label 2 at 265 right of box 3.
                                Dim newLeft As Integer = lblLeft + (lblOffset * (currNoLabel - 1))

                                .Location = New System.Drawing.Point(newLeft, lblTop)
                                .Visible = currShow
                                .BringToFront()

                            End With


                        End If

                    Else
                        currControl.Location = New System.Drawing.Point(baseTbLeft + CInt((i - 1) / 2) * lblOffset, tbTop)

                    End If

                    ' Raising each box keeps it above the labels added or raised earlier in the
                    ' loop.
                    currControl.BringToFront()

                Next
            Else
                For i As Integer = 2 To Me.Count

                    Dim currControl As TELTANORTextBox = CType(Me.Controls(baseTBName & i.ToString), TELTANORTextBox)

                    ' In single mode a missing box only stops the loop, so the size below is still
                    ' applied.
                    If currControl Is Nothing Then Exit For

                    '/ Calculate the textbox's left
                    currControl.Location = New System.Drawing.Point(baseTbLeft + (i - 1) * (basecodeoffset), tbTop)

                    '/ Calculate also the property of the label's visiblity
                    If i Mod 2 = 0 Then

                        currLblName = baseLBLName & CType((i / 2), Integer)

                        Dim currLabel As Label = Nothing

                        If Me.Controls.ContainsKey(currLblName) Then

                            currLabel = Me.Controls.Item(currLblName)
                            ' Range labels are hidden, not removed, so switching back to range
                            ' mode reuses them.
                            currLabel.Visible = currShow

                        End If

                    End If

                Next

                ' This fixed size replaces the width set by Count.
                Me.Size = baseSizeSingle

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stored only. It is read when the selection dialog is opened.
    ''' </summary>
    Public Property CurrSortMode() As MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal Value As MasterfileSortMode)
            _currSortMode = Value
        End Set
    End Property

End Class
