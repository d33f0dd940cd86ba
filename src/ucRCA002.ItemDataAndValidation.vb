' Moves one record between the form's text and check boxes and a DMasterPERS wrapper, checks that
' record, and wires the details grid's context menu. GetItemData reads every box into fixed-width
' fields, and SetItemData does the reverse for a stored record. ValidateItem inspects the record
' GetItemData built, so it sees padded strings rather than raw box text. All three share the __MPE
' flag, which switches the year part of the four retiree effective dates between two and four
' characters, so a layout change on one side needs the same change on the others. Status messages
' leave through DisplayStatus as an event, and the menu items hand off to the class's row
' routines.
Imports TELNEZA.GlobalServerCalls

Partial Public Class ucRCA002
#Region " CustomCode "

    '' Insert your custom application code here
    Public Sub ClearField()
        ' Resets only the direct children of grpGroupBox. The exact-type comparison means a
        ' control whose type merely derives from TELTANORTextBox or TELTANORCheckBox is left
        ' untouched, as are controls nested inside child containers.
        Dim ctl As Control
        For Each ctl In Me.grpGroupBox.Controls
            If ctl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox) Then
                CType(ctl, TextBox).Clear()
            ElseIf ctl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORCheckBox) Then
                CType(ctl, CheckBox).Checked = False
            End If
        Next
    End Sub

    Private Function GetData() As String
        ' hook to your data component and allow the user to select data.
        Return ""
    End Function

    ''' <summary>
    ''' Builds a fresh record from the boxes on every call, so nothing from a previously loaded row
    ''' carries over. Fields the screen does not show, such as the audit fields and RmpDiNo, are set
    ''' to fixed blank or zero values.
    ''' </summary>
    Private Function GetItemData() As DMasterPERS
        Dim rv As DMasterPERS
        rv = New DMasterPERS
        Dim data As New QSSSystem.Databases.RETSYS.D_MASTER_PERS("")
        ' Width of the year part of each retiree effective date: 2 when __MPE is set, otherwise 4.
        ' SetItemData and ValidateItem slice the same strings using the same split.
        Dim iYEARSIZE As Integer
        If __MPE Then
            iYEARSIZE = 2
        Else
            iYEARSIZE = 4
        End If
        data.RmpAuditDate = Nothing
        data.RmpAuditId = "    " '4
        data.RmpAuditTime = 0 'S9(10)
        ' RmpDiNo is zero filled to the width that matches the flag: two characters or three.
        If __MPE Then
            data.RmpDiNo = "00" '2
        Else
            data.RmpDiNo = "000" '3
        End If
        data.RmpLastName = qtbLastName.Text.Trim() '30
        data.RmpFirstName = qtbFirstName.Text.Trim()  '30
        data.RmpMid = qtbMid.Text.Trim()  '30
        ' A non-numeric month, blank included, becomes two spaces, which ValidateItem later
        ' rejects.
        If IsNumeric(qtbEffMM.Text) Then
            data.RmpRepMonth = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbEffMM.Text.Trim, 2, "0")
        Else
            data.RmpRepMonth = Space(2)
        End If
        If IsNumeric(qtbEffYY.Text) Then
            data.RmpRepYear = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbEffYY.Text.Trim, 2, "0")
        Else
            data.RmpRepYear = Space(2)
        End If

        ' Each coverage code is forced to a fixed six characters with space as the fill character,
        ' whatever its length in the box.
        data.RmpRetireeCovCode(0) = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbRetireeCoverageCode1.Text.Trim, 6, " ", True)
        data.RmpRetireeCovCode(1) = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbRetireeCoverageCode2.Text.Trim, 6, " ", True)
        data.RmpRetireeCovCode(2) = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbRetireeCoverageCode3.Text.Trim, 6, " ", True)
        data.RmpRetireeCovCode(3) = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbRetireeCoverageCode4.Text.Trim, 6, " ", True)
        Dim sTemp As String
        'Retiree Eff Month/Year--------------------------------------------------------
        sTemp = ""
        ' Each effective date is year then month with no separator. With __MPE set, year 24 and
        ' month 05 give "2405". A blank box puts spaces of the same width in its place, so the
        ' month always starts at the same offset. Only the emptiness test trims; the text itself
        ' is passed untrimmed.
        If qtbReportingYear1.Text.Trim <> "" Then
            If iYEARSIZE = 2 Then
                sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingYear1.Text, 2, "0")
            Else
                sTemp = sTemp & getFullYear(qtbReportingYear1.Text)
            End If
        Else
            sTemp = sTemp & Space(iYEARSIZE)
        End If

        If qtbReportingMonth1.Text.Trim <> "" Then
            sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingMonth1.Text, 2, "0")
        Else
            sTemp = sTemp & "  "
        End If

        data.RmpRetireeEffRp(0) = sTemp

        ' Same layout as the first date, for the second retiree slot.
        sTemp = ""
        If qtbReportingYear2.Text.Trim <> "" Then
            If iYEARSIZE = 2 Then
                sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingYear2.Text, 2, "0")
            Else
                sTemp = sTemp & getFullYear(qtbReportingYear2.Text)
            End If
        Else
            sTemp = sTemp & Space(iYEARSIZE)
        End If

        If qtbReportingMonth2.Text.Trim <> "" Then
            sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingMonth2.Text, 2, "0")
        Else
            sTemp = sTemp & "  "
        End If

        data.RmpRetireeEffRp(1) = sTemp

        ' Same layout again, for the third retiree slot.
        sTemp = ""
        If qtbReportingYear3.Text.Trim <> "" Then
            If iYEARSIZE = 2 Then
                sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingYear3.Text, 2, "0")
            Else
                sTemp = sTemp & getFullYear(qtbReportingYear3.Text)
            End If
        Else
            sTemp = sTemp & Space(iYEARSIZE)
        End If

        If qtbReportingMonth3.Text.Trim <> "" Then
            sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingMonth3.Text, 2, "0")
        Else
            sTemp = sTemp & "  "
        End If

        data.RmpRetireeEffRp(2) = sTemp

        ' Same layout again, for the fourth retiree slot.
        sTemp = ""
        If qtbReportingYear4.Text.Trim <> "" Then
            If iYEARSIZE = 2 Then
                sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingYear4.Text, 2, "0")
            Else
                sTemp = sTemp & getFullYear(qtbReportingYear4.Text)
            End If
        Else
            sTemp = sTemp & Space(iYEARSIZE)
        End If


        If qtbReportingMonth4.Text.Trim <> "" Then
            sTemp = sTemp & QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(qtbReportingMonth4.Text, 2, "0")
        Else
            sTemp = sTemp & "  "
        End If

        data.RmpRetireeEffRp(3) = sTemp
        '------------------------------------------------------------------------------

        data.RmpRetireeFlag(0) = IIf(qchkRetireeFlag1.Checked, "Y", "N").ToString
        ' Each retiree checkbox is stored as a single "Y" or "N". SetItemData treats anything
        ' other than "Y" as unchecked.
        data.RmpRetireeFlag(1) = IIf(qchkRetireeFlag2.Checked, "Y", "N").ToString
        data.RmpRetireeFlag(2) = IIf(qchkRetireeFlag3.Checked, "Y", "N").ToString
        data.RmpRetireeFlag(3) = IIf(qchkRetireeFlag4.Checked, "Y", "N").ToString

        ' The SSN comes from whichever employee _CurrentEmployee holds at the time of the call,
        ' not from any box. RmpSsn0 is always the fixed value "0".
        data.RmpSsn0 = "0"
        data.RmpSsn = _CurrentEmployee.SSN
        rv.Value = data
        Return rv

    End Function

    ''' <summary>
    ''' Fills the boxes from a stored record, the reverse of GetItemData. A Nothing detail leaves
    ''' every box as it was.
    ''' </summary>
    Private Sub SetItemData(ByVal detail As DMasterPERS, ByVal RowIndex As Integer)

        If detail Is Nothing Then Exit Sub

        Dim data As QSSSystem.Databases.RETSYS.D_MASTER_PERS = detail.Value()

        ' Mid is 1-based and accepts strings shorter than the requested span, so short fields load
        ' as shorter text instead of failing.
        qtbFirstName.Text = Mid(data.RmpFirstName, 1, 30).Trim()
        qtbLastName.Text = Mid(data.RmpLastName, 1, 30).Trim()
        qtbMid.Text = Mid(data.RmpMid, 1, 30).Trim()
        qtbEffMM.Text = Mid(data.RmpRepMonth, 1, 2).Trim
        qtbEffYY.Text = Mid(data.RmpRepYear, 1, 2).Trim

        ' Only the first five of the six stored characters go back into each box, and trailing
        ' fill is trimmed.
        qtbRetireeCoverageCode1.Text = Mid(data.RmpRetireeCovCode(0), 1, 5).Trim
        qtbRetireeCoverageCode2.Text = Mid(data.RmpRetireeCovCode(1), 1, 5).Trim
        qtbRetireeCoverageCode3.Text = Mid(data.RmpRetireeCovCode(2), 1, 5).Trim
        qtbRetireeCoverageCode4.Text = Mid(data.RmpRetireeCovCode(3), 1, 5).Trim
        '-----------------------------------------------------------------------------
        If __MPE Then
            qtbReportingYear1.Text = Mid(data.RmpRetireeEffRp(0), 1, 2).Trim
            qtbReportingYear2.Text = Mid(data.RmpRetireeEffRp(1), 1, 2).Trim
            qtbReportingYear3.Text = Mid(data.RmpRetireeEffRp(2), 1, 2).Trim
            qtbReportingYear4.Text = Mid(data.RmpRetireeEffRp(3), 1, 2).Trim

            qtbReportingMonth1.Text = Mid(data.RmpRetireeEffRp(0), 3, 2).Trim
            qtbReportingMonth2.Text = Mid(data.RmpRetireeEffRp(1), 3, 2).Trim
            qtbReportingMonth3.Text = Mid(data.RmpRetireeEffRp(2), 3, 2).Trim
            qtbReportingMonth4.Text = Mid(data.RmpRetireeEffRp(3), 3, 2).Trim
        Else
            qtbReportingYear1.Text = Mid(data.RmpRetireeEffRp(0), 3, 2).Trim
            qtbReportingYear2.Text = Mid(data.RmpRetireeEffRp(1), 3, 2).Trim
            qtbReportingYear3.Text = Mid(data.RmpRetireeEffRp(2), 3, 2).Trim
            qtbReportingYear4.Text = Mid(data.RmpRetireeEffRp(3), 3, 2).Trim

            qtbReportingMonth1.Text = Mid(data.RmpRetireeEffRp(0), 5, 2).Trim
            qtbReportingMonth2.Text = Mid(data.RmpRetireeEffRp(1), 5, 2).Trim
            qtbReportingMonth3.Text = Mid(data.RmpRetireeEffRp(2), 5, 2).Trim
            qtbReportingMonth4.Text = Mid(data.RmpRetireeEffRp(3), 5, 2).Trim
        End If
        '-----------------------------------------------------------------------------

        qchkRetireeFlag1.Checked = data.RmpRetireeFlag(0) = "Y"
        ' Any value other than an exact "Y", including "N" or blanks, clears the box.
        qchkRetireeFlag2.Checked = data.RmpRetireeFlag(1) = "Y"
        qchkRetireeFlag3.Checked = data.RmpRetireeFlag(2) = "Y"
        qchkRetireeFlag4.Checked = data.RmpRetireeFlag(3) = "Y"


    End Sub

    ''' <summary>
    ''' Logging failures are swallowed, so the DisplayStatusMsg event is raised whether or not the
    ''' STATUS log write works. An empty message is raised too.
    ''' </summary>
    Private Sub DisplayStatus(Optional ByVal msg As String = "")
        Try
            If STATUSLogging Then AppendToSTATUSLog(msg, Me.Name)
        Catch ex As Exception

        End Try

        RaiseEvent DisplayStatusMsg(msg)
    End Sub
    ''' <summary>
    ''' Passes the message straight to listeners of DisplayUsersecMsg, with no logging.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal msg As String)
        RaiseEvent DisplayUsersecMsg(msg)

    End Sub
    ''' <summary>
    ''' Checks the record built by GetItemData in a fixed order and stops at the first failure. On
    ''' failure it shows that failure's message and moves focus to the box to correct. Returns True
    ''' only when every check passes. Because the record already holds padded strings, a blank box
    ''' arrives here as spaces.
    ''' </summary>
    Private Function ValidateItem(ByVal detail As DMasterPERS) As Boolean
        Dim iResult As Integer
        Dim data As QSSSystem.Databases.RETSYS.D_MASTER_PERS = detail.Value()
        ' The TryParse result is ignored. An unparsable month leaves iResult at 0, which the range
        ' test then rejects, so blank and out-of-range months both get the 1-to-12 message.
        ' Example: "13" fails and "07" passes.
        Integer.TryParse(data.RmpRepMonth, iResult)
        If iResult < 1 OrElse iResult > 12 Then
            DisplayStatus("Effective month must be from 1 to 12")
            qtbEffMM.Focus()
            Return False
        End If
        ' Only parseability is tested here; any year that parses as an integer passes, with no
        ' range check.
        If Integer.TryParse(data.RmpRepYear, iResult) = False Then
            DisplayStatus("Effective year is required")
            qtbEffYY.Focus()
            Return False
        End If
        ' A name made only of spaces counts as missing.
        If data.RmpLastName.Trim = "" Then
            DisplayStatus("Last name is required")
            qtbLastName.Focus()
            Return False
        End If

        ' Coverage codes are optional. A non-blank code must pass IsNumeric in its padded
        ' six-character form.
        If data.RmpRetireeCovCode(0).Trim <> "" AndAlso Not IsNumeric(data.RmpRetireeCovCode(0)) Then
            DisplayStatus("Retiree Coverage Code must be a number")
            qtbRetireeCoverageCode1.Focus()
            Return False
        End If
        If data.RmpRetireeCovCode(1).Trim <> "" AndAlso Not IsNumeric(data.RmpRetireeCovCode(1)) Then
            DisplayStatus("Retiree Coverage Code must be a number")
            qtbRetireeCoverageCode2.Focus()
            Return False
        End If
        If data.RmpRetireeCovCode(2).Trim <> "" AndAlso Not IsNumeric(data.RmpRetireeCovCode(2)) Then
            DisplayStatus("Retiree Coverage Code must be a number")
            qtbRetireeCoverageCode3.Focus()
            Return False
        End If
        If data.RmpRetireeCovCode(3).Trim <> "" AndAlso Not IsNumeric(data.RmpRetireeCovCode(3)) Then
            DisplayStatus("Retiree Coverage Code must be a number")
            qtbRetireeCoverageCode4.Focus()
            Return False
        End If

        'RetireeEffRp---------------------------------------
        If __MPE Then
            ' The year and month halves must be both present or both absent; the test is true when
            ' exactly one of the two slices is numeric. Example with __MPE set: "24  " has a
            ' numeric year and a blank month, so it fails. "    " passes because neither half is
            ' numeric.
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(0), 1, 2))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(0), 3, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(0), 1, 2))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(0), 3, 2)))) Then
                DisplayStatus("Retiree 1 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth1.Focus()
                Return False
            End If
            ' The month range is checked only when a month was entered, since a blank pair was
            ' already allowed above.
            If IsNumeric(Mid(data.RmpRetireeEffRp(0), 3, 2)) Then
                Integer.TryParse(Mid(data.RmpRetireeEffRp(0), 3, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 1 Effective Month must be from 1 to 12")
                    qtbReportingMonth1.Focus()
                    Return False
                End If
            End If
        Else
            ' Same pairing rule for the six-character layout: year in characters 1 to 4, month in
            ' 5 to 6.
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(0), 1, 4))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(0), 5, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(0), 1, 4))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(0), 5, 2)))) Then
                DisplayStatus("Retiree 1 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth1.Focus()
                Return False
            End If
            If IsNumeric(Mid(data.RmpRetireeEffRp(0), 5, 2)) Then
                Integer.TryParse(Mid(data.RmpRetireeEffRp(0), 5, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 1 Effective Month must be from 1 to 12")
                    qtbReportingMonth1.Focus()
                    Return False
                End If
            End If
        End If
        ' The second, third and fourth dates repeat the same two checks. Focus always goes to that
        ' slot's month box, even when the year is the missing half.
        If __MPE Then
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(1), 1, 2))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(1), 3, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(1), 1, 2))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(1), 3, 2)))) Then
                DisplayStatus("Retiree 2 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth2.Focus()
                Return False
            End If
            ' Substring is zero-based, so Substring(2, 2) reads the same characters as Mid(..., 3,
            ' 2), the month of the four-character layout.
            If IsNumeric(data.RmpRetireeEffRp(1).Substring(2, 2)) Then
                Integer.TryParse(data.RmpRetireeEffRp(1).Substring(2, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 2 Effective Month must be from 1 to 12")
                    qtbReportingMonth2.Focus()
                    Return False
                End If
            End If
        Else
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(1), 1, 4))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(1), 5, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(1), 1, 4))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(1), 5, 2)))) Then
                DisplayStatus("Retiree 2 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth2.Focus()
                Return False
            End If
            ' Substring(4, 2) matches Mid(..., 5, 2), the month of the six-character layout.
            If IsNumeric(data.RmpRetireeEffRp(1).Substring(4, 2)) Then
                Integer.TryParse(data.RmpRetireeEffRp(1).Substring(4, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 2 Effective Month must be from 1 to 12")
                    qtbReportingMonth2.Focus()
                    Return False
                End If
            End If
        End If

        If __MPE Then
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(2), 1, 2))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(2), 3, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(2), 1, 2))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(2), 3, 2)))) Then
                DisplayStatus("Retiree 3 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth3.Focus()
                Return False
            End If
            If IsNumeric(data.RmpRetireeEffRp(2).Substring(2, 2)) Then
                Integer.TryParse(data.RmpRetireeEffRp(2).Substring(2, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 3 Effective Month must be from 1 to 12")
                    qtbReportingMonth3.Focus()
                    Return False
                End If
            End If
        Else
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(2), 1, 4))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(2), 5, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(2), 1, 4))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(2), 5, 2)))) Then
                DisplayStatus("Retiree 3 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth3.Focus()
                Return False
            End If
            If IsNumeric(data.RmpRetireeEffRp(2).Substring(4, 2)) Then
                Integer.TryParse(data.RmpRetireeEffRp(2).Substring(4, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 3 Effective Month must be from 1 to 12")
                    qtbReportingMonth3.Focus()
                    Return False
                End If
            End If
        End If

        If __MPE Then
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(3), 1, 2))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(3), 3, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(3), 1, 2))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(3), 3, 2)))) Then
                DisplayStatus("Retiree 4 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth4.Focus()
                Return False
            End If
            If IsNumeric(data.RmpRetireeEffRp(3).Substring(2, 2)) Then
                Integer.TryParse(data.RmpRetireeEffRp(3).Substring(2, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 4 Effective Month must be from 1 to 12")
                    qtbReportingMonth4.Focus()
                    Return False
                End If
            End If
        Else
            If ((Not IsNumeric(Mid(data.RmpRetireeEffRp(3), 1, 4))) AndAlso (IsNumeric(Mid(data.RmpRetireeEffRp(3), 5, 2)))) _
            OrElse ((IsNumeric(Mid(data.RmpRetireeEffRp(3), 1, 4))) AndAlso (Not IsNumeric(Mid(data.RmpRetireeEffRp(3), 5, 2)))) Then
                DisplayStatus("Retiree 4 Effective Month and Year must both be entered if either is entered")
                qtbReportingMonth4.Focus()
                Return False
            End If
            If IsNumeric(data.RmpRetireeEffRp(3).Substring(4, 2)) Then
                Integer.TryParse(data.RmpRetireeEffRp(3).Substring(4, 2), iResult)
                If iResult < 1 OrElse iResult > 12 Then
                    DisplayStatus("Retiree 4 Effective Month must be from 1 to 12")
                    qtbReportingMonth4.Focus()
                    Return False
                End If
            End If
        End If

        Return True

    End Function

#End Region

#Region " DataGrid Handling "


    ''' <summary>
    ''' Selects all text when any listed box gets focus, so typing replaces the old value. This
    ''' includes focus moved there by ValidateItem after a failed check.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles qtbEffMM.Enter, qtbEffYY.Enter, qtbLastName.Enter, _
    qtbFirstName.Enter, qtbMid.Enter, qtbReportingMonth1.Enter, qtbReportingMonth2.Enter, _
    qtbReportingMonth3.Enter, qtbReportingMonth4.Enter, qtbReportingYear1.Enter, _
    qtbReportingYear2.Enter, qtbReportingYear3.Enter, qtbReportingYear4.Enter, _
    qtbRetireeCoverageCode1.Enter, qtbRetireeCoverageCode2.Enter, _
    qtbRetireeCoverageCode3.Enter, qtbRetireeCoverageCode4.Enter
        ' Senders of any other type are ignored.
        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If tb Is Nothing Then Exit Sub
        tb.SelectAll()
    End Sub

    ''' <summary>
    ''' Recomputes the menu each time it opens. Edit and delete need a current row, delete-all needs
    ''' at least one row, and add needs RequiredOK("") plus fewer than 36 rows. Example: with 36
    ''' rows, Add is disabled even when RequiredOK passes.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        tscmEditRow.Enabled = qgDetails.CurrentRow IsNot Nothing
        tscmDeleteRow.Enabled = qgDetails.CurrentRow IsNot Nothing
        tscmDeleteAll.Enabled = qgDetails.Rows.Count > 0
        tscmAddRow.Enabled = (RequiredOK("") AndAlso qgDetails.Rows.Count < 36)
        tscmUpdateRow.Enabled = (RequiredOK("") AndAlso qgDetails.CurrentRow IsNot Nothing)
    End Sub

    ''' <summary>
    ''' Each menu item forwards to the matching row routine. Whether the item can be clicked at all
    ''' is decided by the Opening handler above.
    ''' </summary>
    Private Sub tsmEditRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmEditRow.Click
        EditCurrentRow()
    End Sub

    Private Sub tscmAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmAddRow.Click
        AddRow()
    End Sub

    Private Sub tscmDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmDeleteRow.Click
        RemoveRow()
    End Sub

    Private Sub tscmDeleteAllRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmDeleteAll.Click
        DeleteAll()
    End Sub

    Private Sub tscmUpdateRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmUpdateRow.Click
        UpdateRow()
    End Sub

#End Region

    ''' <summary>
    ''' Delegates output to the grid's own OutputGrid.
    ''' </summary>
    Public Sub GridOutput()
        qgDetails.OutputGrid()
    End Sub

End Class
