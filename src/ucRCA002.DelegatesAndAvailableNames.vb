' Part of a user control that edits a grid of retiree detail rows. It declares the events the
' control raises so its host can drive buttons, status text and progress, and so the host can
' supply retirement master records. Text box handlers normalize input, clear _Saved and decide
' whether the add and update row buttons may be enabled. A names combo is filled from the current
' employee and the first active retirement master record, and the chosen name is copied into the
' name fields. IsDirty and IsEditUncommitted read _Saved, _Details, _OriginalDetails and the
' current grid row to report pending work.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

#Region "Events"
    Public Delegate Sub CloseProgressionEventHandler()
    Public Delegate Sub DisplayStatusMsgEventHandler(ByVal msg As String)
    Public Delegate Sub DisplayUsersecMsgEventHandler(ByVal msg As String)
    Public Delegate Sub EnableAddRowButtonEventHandler(ByVal enable As Boolean)
    Public Delegate Sub EnableDeleteRowButtonEventHandler(ByVal enable As Boolean)
    Public Delegate Sub EnableEditRowButtonEventHandler(ByVal enable As Boolean)
    Public Delegate Sub EnableSaveButtonEventHandler(ByVal enable As Boolean)
    Public Delegate Sub EnableUpdateRowButtonEventHandler(ByVal enable As Boolean)
    ''' <summary>
    ''' The array is passed ByRef so the handler fills it in place. If no handler is attached, or
    ''' the handler leaves it Nothing, GetRetirementNames returns empty names.
    ''' </summary>
    Public Delegate Sub GetRetMastersEventHandler(ByRef rms As TELTANORSystem.Databases.RETSYS.D_RET_MASTER())
    Public Delegate Sub SearchEnabledEventHandler(ByVal Enabled As Boolean)
    Public Delegate Sub StartProgressionEventHandler()

#End Region

#Region "Declarations"
    ''' <summary>
    ''' Members take ordinals in declaration order, from 0 for EffMM to 23 for AuditTime. Inserting
    ''' or reordering a member shifts every later value.
    ''' </summary>
    Private Enum cols
        EffMM
        EffYY
        LastName
        FirstName
        Mid
        Retiree1Flag
        Retiree1CoverageCode
        Retiree1MM
        Retiree1YY
        Retiree2Flag
        Retiree2CoverageCode
        Retiree2MM
        Retiree2YY
        Retiree3Flag
        Retiree3CoverageCode
        Retiree3MM
        Retiree3YY
        Retiree4Flag
        Retiree4CoverageCode
        Retiree4MM
        Retiree4YY
        AuditID
        AuditDate
        AuditTime
    End Enum
    ''' <summary>
    ''' Holds one name triple. Each combo list item carries an instance as its tag, and SetNames
    ''' reads it back from there.
    ''' </summary>
    Private Class Names
        Public lname As String = ""
        Public fname As String = ""
        Public mname As String = ""
        Public Sub New(ByVal lname As String, ByVal fname As String, ByVal mname As String)
            Me.lname = lname
            Me.fname = fname
            Me.mname = mname
        End Sub
        ''' <summary>
        ''' Each part is trimmed. For example, lname "SMITH  ", fname "JOHN", mname "A" and suffix
        ''' "PP" give "SMITH, JOHN A (PP)". A blank mname leaves two spaces before the bracket. A
        ''' blank last name returns "" whatever the other parts are.
        ''' </summary>
        Public Function FormattedNames(ByVal suffix As String) As String
            If Trim(lname) = "" Then Return ""

            Return lname.Trim & ", " & fname.Trim & " " & mname.Trim & " (" & suffix & ")"
        End Function
    End Class

#End Region

#Region "Methods"

    ''' <summary>
    ''' All three checks must pass: the month is numeric and from 1 to 12, the year is numeric, and
    ''' the last name is not blank. For example, month "13" fails, so the result is False. The
    ''' reason argument is cleared here and never set afterwards.
    ''' </summary>
    Private Function RequiredOK(Optional ByRef reason As String = "") As Boolean
        reason = ""

        Dim ok As Integer

        ' IsNumeric is tested first, and AndAlso short-circuits, so CInt never sees non-numeric
        ' text.
        If IsNumeric(qtbEffMM.Text) AndAlso CInt(qtbEffMM.Text) >= 1 AndAlso CInt(qtbEffMM.Text) <= 12 Then ok += 1
        If IsNumeric(qtbEffYY.Text) Then ok += 1
        If Trim(qtbLastName.Text) <> "" Then ok += 1

        Return ok = 3
    End Function

#Region "Textbox Validation"
    ''' <summary>
    ''' Runs when a numeric field loses focus. The trimmed text goes through GetFixedLengthString
    ''' with the box's MaxLength and "0" as the fill character. Text that is not numeric is written
    ''' back only trimmed.
    ''' </summary>
    Private Sub NumericTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles qtbReportingMonth1.Validating, qtbReportingMonth2.Validating, qtbReportingMonth3.Validating, qtbReportingMonth4.Validating, _
            qtbReportingYear1.Validating, qtbReportingYear2.Validating, qtbReportingYear3.Validating, qtbReportingYear4.Validating, _
            qtbEffMM.Validating, qtbEffYY.Validating

        Dim t As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        ' TryCast yields Nothing for any other sender type, so the handler then does nothing.
        If t Is Nothing Then Return

        Dim val As String = t.Text.Trim

        If IsNumeric(val) Then
            val = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(val, t.MaxLength, "0"c, False)
        End If

        ' Writing Text here raises TextChanged, which re-runs qtb_TextChanged for the reporting
        ' month and year boxes.
        t.Text = val
    End Sub
    ''' <summary>
    ''' Any edit marks the control unsaved. Add is allowed when the required fields pass and the
    ''' grid holds fewer than 36 rows. Update is allowed when they pass and at least one row exists.
    ''' For example, with 36 rows the add button is disabled even when the fields are valid.
    ''' </summary>
    Private Sub qtb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles qtbReportingMonth1.TextChanged, qtbReportingMonth2.TextChanged, qtbReportingMonth3.TextChanged, qtbReportingMonth4.TextChanged, _
            qtbReportingYear1.TextChanged, qtbReportingYear2.TextChanged, qtbReportingYear3.TextChanged, qtbReportingYear4.TextChanged, _
            qtbMid.TextChanged, qtbFirstName.TextChanged, _
            qtbRetireeCoverageCode1.TextChanged, qtbRetireeCoverageCode2.TextChanged, qtbRetireeCoverageCode3.TextChanged, qtbRetireeCoverageCode4.TextChanged

        _Saved = False

        Dim ok As Boolean

        ok = RequiredOK()
        RaiseEvent EnableAddRowButton(ok AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableUpdateRowButton(ok AndAlso qgDetails.Rows.Count > 0)
    End Sub
    ''' <summary>
    ''' Trims the text and applies the box's case rule. If both EnforceUpperCase and
    ''' EnforceLowerCase are set, upper case wins because it is tested first.
    ''' </summary>
    Private Sub Textbox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles qtbRetireeCoverageCode1.Validating, qtbRetireeCoverageCode2.Validating, qtbRetireeCoverageCode3.Validating, qtbRetireeCoverageCode4.Validating, _
            qtbMid.Validating, qtbFirstName.Validating, qtbLastName.Validating

        Dim t As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If t Is Nothing Then Return

        Dim val As String = t.Text.Trim

        If t.EnforceUpperCase Then
            t.Text = val.ToUpper
        ElseIf t.EnforceLowerCase Then
            t.Text = val.ToLower
        Else : t.Text = val
        End If
    End Sub
#End Region

#Region "Available Names Combo Control"
    ''' <summary>
    ''' The first entry is always the current employee, labelled "PP". A second entry, labelled
    ''' "RM", is added only when an active retirement master name is found. Any exception is
    ''' swallowed. SetDroppedWidth sits after the Try block, so it still runs after an error or an
    ''' early Exit Try.
    ''' </summary>
    Private Sub PopulateAvailableNames()
        Try
            With qcbAvailableNames
                .Clear()
                ' If the employee's last name is blank, FormattedNames returns "" and the item is
                ' still added, with empty text.
                Dim rma As New Names(_CurrentEmployee.LName, _CurrentEmployee.FName, _CurrentEmployee.MName)
                Dim lki As New TELTANORListItem(rma.FormattedNames("PP"), rma)
                .AddItem(lki)

                Dim lname As String = ""
                Dim fname As String = ""
                Dim mname As String = ""

                GetRetirementNames(lname, fname, mname)
                ' An empty last name means no active record was found, so the "RM" entry is
                ' skipped.
                If lname = "" Then Exit Try
                rma = New Names(lname, fname, mname)
                lki = New TELTANORListItem(rma.FormattedNames("RM"), rma)
                .AddItem(lki)
            End With
        Catch ex As Exception
        End Try
        SetDroppedWidth(qcbAvailableNames, True)
    End Sub
    ''' <summary>
    ''' The outputs are cleared first, so callers get "" when there is no handler, no array or no
    ''' match. Only the first record whose DrmStatus is "A" is used; any later active records are
    ''' ignored.
    ''' </summary>
    Private Sub GetRetirementNames(ByRef lname As String, ByRef fname As String, ByRef mname As String)
        lname = ""
        fname = ""
        mname = ""

        Dim rms() As TELTANORSystem.Databases.RETSYS.D_RET_MASTER = Nothing
        RaiseEvent GetRetMasters(rms)

        If rms Is Nothing Then Exit Sub

        For Each rm As TELTANORSystem.Databases.RETSYS.D_RET_MASTER In rms
            If rm.DrmStatus = "A" Then
                lname = rm.DrmLastName
                fname = rm.DrmFirstName
                mname = rm.DrmMidInit
                Exit For
            End If
        Next rm
    End Sub
    ''' <summary>
    ''' Each guard exits quietly when nothing is selected or the tag is not a Names instance.
    ''' Writing qtbFirstName and qtbMid raises qtb_TextChanged, which clears _Saved and re-evaluates
    ''' the add and update buttons.
    ''' </summary>
    Private Sub SetNames()
        With qcbAvailableNames
            If .SelectedIndex = -1 Then Exit Sub
            Dim sli As TELTANORListItem = .List(.SelectedIndex)
            If sli.ListItemTag Is Nothing Then Exit Sub
            Dim rma As Names = TryCast(sli.ListItemTag, Names)
            If rma Is Nothing Then Exit Sub
            qtbLastName.Text = Trim(rma.lname)
            qtbFirstName.Text = Trim(rma.fname)
            qtbMid.Text = Trim(rma.mname)
        End With
    End Sub
    ''' <summary>
    ''' The Enter key, an index change and a committed selection all call SetNames. Repeated calls
    ''' for the same selection write the same values again.
    ''' </summary>
    Private Sub qcbAvailableNames_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcbAvailableNames.KeyUp
        If e.KeyCode = Keys.Enter Then SetNames()
    End Sub
    Private Sub qcbAvailableNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbAvailableNames.SelectedIndexChanged
        SetNames()
    End Sub
    Private Sub qcbAvailableNames_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbAvailableNames.SelectionChangeCommitted
        SetNames()
    End Sub
#End Region

    ''' <summary>
    ''' A completed save always reports clean. With no current details, or a first element that is
    ''' Nothing, the control is dirty only when original rows existed. Otherwise any detail whose
    ''' UpdateType is not a single space makes it dirty.
    ''' </summary>
    Public Function IsDirty() As Boolean
        If _Saved Then Return False
        If _Details Is Nothing OrElse _Details.Length = 0 OrElse _Details(0) Is Nothing Then
            'maybe a row was deleted 
            If _OriginalDetails Is Nothing OrElse _OriginalDetails.Length = 0 OrElse _OriginalDetails(0) Is Nothing Then Return False

            Return True
        End If

        For Each dtl As GlobalServerCalls.DMasterPERS In _Details
            If dtl.UpdateType <> " " Then Return True
        Next dtl
        Return False
    End Function

    ''' <summary>
    ''' Shares the re-evaluation logic of qtb_TextChanged for the four retiree flag check boxes,
    ''' including the 36-row limit on adding.
    ''' </summary>
    Private Sub qchkRetireeFlag1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles qchkRetireeFlag1.CheckedChanged, qchkRetireeFlag2.CheckedChanged, qchkRetireeFlag3.CheckedChanged, qchkRetireeFlag4.CheckedChanged
        _Saved = False

        Dim ok As Boolean

        ok = RequiredOK()
        RaiseEvent EnableAddRowButton(ok AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableUpdateRowButton(ok AndAlso qgDetails.Rows.Count > 0)
    End Sub
#Region "Grid Control"
    ''' <summary>
    ''' GetItemData builds a detail from the entry fields. The result is False when every field is
    ''' blank (all four flags "N", every code and effective value empty) or when the fields equal
    ''' the current row's detail. Otherwise it is True. An exception is caught, and the function
    ''' then ends without a Return, giving the default False.
    ''' </summary>
    Friend Function IsEditUncommitted() As Boolean
#Region "methods"
        Try
            Dim rowNum As Integer
            Dim newDetail As GlobalServerCalls.DMasterPERS
            Dim gridDetail As GlobalServerCalls.DMasterPERS
            newDetail = GetItemData()

            REM  Check for totally blank row.
            If Trim(newDetail.Value.RmpRepMonth) = "" Then
                If Trim(newDetail.Value.RmpRepYear) = "" Then
                    If Trim(newDetail.Value.RmpLastName) = "" Then
                        If Trim(newDetail.Value.RmpFirstName) = "" Then
                            If Trim(newDetail.Value.RmpMid) = "" Then
                                If Trim(newDetail.Value.RmpRetireeFlag(0)) = "N" Then
                                    If Trim(newDetail.Value.RmpRetireeFlag(1)) = "N" Then
                                        If Trim(newDetail.Value.RmpRetireeFlag(2)) = "N" Then
                                            If Trim(newDetail.Value.RmpRetireeFlag(3)) = "N" Then
                                                If Trim(newDetail.Value.RmpRetireeCovCode(0)) = "" Then
                                                    If Trim(newDetail.Value.RmpRetireeCovCode(1)) = "" Then
                                                        If Trim(newDetail.Value.RmpRetireeCovCode(2)) = "" Then
                                                            If Trim(newDetail.Value.RmpRetireeCovCode(3)) = "" Then
                                                                If Trim(newDetail.Value.RmpRetireeEffRp(0)) = "" Then
                                                                    If Trim(newDetail.Value.RmpRetireeEffRp(1)) = "" Then
                                                                        If Trim(newDetail.Value.RmpRetireeEffRp(2)) = "" Then
                                                                            If Trim(newDetail.Value.RmpRetireeEffRp(3)) = "" Then
                                                                                Return False
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' If there is no current row, the comparison is skipped and the method returns True.
            rowNum = -1
            With Me.qgDetails
                If .CurrentRow IsNot Nothing Then
                    rowNum = .CurrentRow.Index
                    ' Indexes _Details by the grid row index, so the array must stay aligned
                    ' one-to-one with the grid rows.
                    gridDetail = _Details(rowNum)

                    ' Values are trimmed on both sides, so padding differences do not count as
                    ' edits. The first field that differs falls through to Return True.
                    If Trim(newDetail.Value.RmpRepMonth) = Trim(gridDetail.Value.RmpRepMonth) Then
                        If Trim(newDetail.Value.RmpRepYear) = Trim(gridDetail.Value.RmpRepYear) Then
                            If Trim(newDetail.Value.RmpLastName) = Trim(gridDetail.Value.RmpLastName) Then
                                If Trim(newDetail.Value.RmpFirstName) = Trim(gridDetail.Value.RmpFirstName) Then
                                    If Trim(newDetail.Value.RmpMid) = Trim(gridDetail.Value.RmpMid) Then
                                        If Trim(newDetail.Value.RmpRetireeFlag(0)) = Trim(gridDetail.Value.RmpRetireeFlag(0)) Then
                                            If Trim(newDetail.Value.RmpRetireeFlag(1)) = Trim(gridDetail.Value.RmpRetireeFlag(1)) Then
                                                If Trim(newDetail.Value.RmpRetireeFlag(2)) = Trim(gridDetail.Value.RmpRetireeFlag(2)) Then
                                                    If Trim(newDetail.Value.RmpRetireeFlag(3)) = Trim(gridDetail.Value.RmpRetireeFlag(3)) Then

                                                        If Trim(newDetail.Value.RmpRetireeCovCode(0)) = Trim(gridDetail.Value.RmpRetireeCovCode(0)) Then
                                                            If Trim(newDetail.Value.RmpRetireeCovCode(1)) = Trim(gridDetail.Value.RmpRetireeCovCode(1)) Then
                                                                If Trim(newDetail.Value.RmpRetireeCovCode(2)) = Trim(gridDetail.Value.RmpRetireeCovCode(2)) Then
                                                                    If Trim(newDetail.Value.RmpRetireeCovCode(3)) = Trim(gridDetail.Value.RmpRetireeCovCode(3)) Then

                                                                        If Trim(newDetail.Value.RmpRetireeEffRp(0)) = Trim(gridDetail.Value.RmpRetireeEffRp(0)) Then
                                                                            If Trim(newDetail.Value.RmpRetireeEffRp(1)) = Trim(gridDetail.Value.RmpRetireeEffRp(1)) Then
                                                                                If Trim(newDetail.Value.RmpRetireeEffRp(2)) = Trim(gridDetail.Value.RmpRetireeEffRp(2)) Then
                                                                                    If Trim(newDetail.Value.RmpRetireeEffRp(3)) = Trim(gridDetail.Value.RmpRetireeEffRp(3)) Then
                                                                                        Return False
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If

                                                                    End If
                                                                End If
                                                            End If
                                                        End If

                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With

            ' Reached when the fields are not blank and either no row is selected or at least one
            ' field differs from the selected row.
            Return True
        Catch ex As Exception
        Finally
        End Try
#End Region
    End Function

#End Region

#End Region

End Class
