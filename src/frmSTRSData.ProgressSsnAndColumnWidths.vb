' Helpers for the STRS data form: they drive a toolstrip progress bar, toggle the SSN caption,
' save and restore grid column widths, copy transaction record fields between two records and step
' the selected month back. StartProgress and CloseProgress act only when _SSManager, its
' ProgressbarPanel and tspProgress all exist, and CloseProgress leaves the rest to
' tmrCloseProgress. Saved widths go into module-level settings, while the restore handler takes
' widths from DefaultColumnWidth by column name. DecrementMonthID moves qcboMonthID back one
' entry, rolling into qcboMonth and then qtxtYear when an index drops below zero.
Imports TELTANORSystem.Databases.TELTANORNetDatabases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases

Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

#Region "Main"
    ''' <summary>
    ''' Sets Blocks style so the value reset to 0 is made on a block bar, then switches to Marquee
    ''' for an indefinite animation; any exception is swallowed.
    ''' </summary>
    Private Sub StartProgress()
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then
            Else
                tspProgress.Style = ProgressBarStyle.Blocks
                tspProgress.Value = 0
                tspProgress.Style = ProgressBarStyle.Marquee
                tspProgress.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With Peg at its default of True the bar is filled to 100 before the timer is enabled; False
    ''' leaves the value as it is. If anything throws, the timer is switched off.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then
            Else
                tspProgress.Style = ProgressBarStyle.Blocks
                If Peg Then tspProgress.Value = 100
                tmrCloseProgress.Enabled = True
            End If
        Catch ex As Exception
            tmrCloseProgress.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' The result is Employee.ToStructure of the pool entry at IDX; an IDX outside the pool array
    ''' throws and is not caught here.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim SEmp As Employee = New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        EDFromEmployeePoolArray = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function
    Private Sub btnSSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    ''' <summary>
    ''' Chooses by the caption's current visibility, and the button text always names what the next
    ''' click will do.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible = True Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub
    ''' <summary>
    ''' ReDim discards earlier entries and sizes the array to one text width per column, index i
    ''' holding column i; with zero columns the range 0 To -1 gives an empty array.
    ''' </summary>
    Private Sub SaveColumnWidths()
        modGlobal.SettingsSTRSFormColCount = (qgRetTrans.Columns.Count).ToString()
        ReDim SettingsSTRSFormColWidths(0 To qgRetTrans.Columns.Count - 1)
        For i As Integer = 0 To qgRetTrans.Columns.Count - 1
            SettingsSTRSFormColWidths(i) = qgRetTrans.Columns(i).Width.ToString()
        Next
    End Sub
    ''' <summary>
    ''' Copies each listed field from dstOrig into dst. DstStatus is copied only when SkipStatus is
    ''' False, so by default dst keeps its own status.
    ''' </summary>
    Private Sub FillDstFromOrig(ByRef dstOrig As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS, ByRef dst As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS, Optional ByVal SkipStatus As Boolean = True)
        With dstOrig
            dst.DstAuditDate = .DstAuditDate
            dst.DstAuditId = .DstAuditId
            dst.DstAuditTime = .DstAuditTime
            dst.DstBoContAmt = .DstBoContAmt
            dst.DstBoContRate = .DstBoContRate
            dst.DstCcBaseHours = .DstCcBaseHours
            dst.DstCcClassCode = .DstCcClassCode
            dst.DstDiNo = .DstDiNo
            dst.DstMembCode = .DstMembCode
            dst.DstRepMonth = .DstRepMonth
            dst.DstRepYear = .DstRepYear
            dst.DstRetAcctCode = .DstRetAcctCode
            dst.DstRetBaseSalary = .DstRetBaseSalary
            dst.DstRetContAmt = .DstRetContAmt
            dst.DstRetContCode = .DstRetContCode
            dst.DstRetGross = .DstRetGross
            dst.DstRetPayCode = .DstRetPayCode
            dst.DstRetRate = .DstRetRate
            dst.DstSeqNo = .DstSeqNo
            dst.DstServBeganDate = .DstServBeganDate
            dst.DstServEndedDate = .DstServEndedDate
            dst.DstSsn = .DstSsn
            dst.DstSsn0 = .DstSsn0
            dst.DstSsn02 = .DstSsn02
            dst.DstSsn2 = .DstSsn2
            If Not SkipStatus Then
                dst.DstStatus = .DstStatus
            End If
            dst.DstUnits = .DstUnits
            dst.DstWrNo = .DstWrNo
        End With
    End Sub
    ''' <summary>
    ''' Gives _DEFAULTDESC when there is no link node, otherwise the node's description with spaces
    ''' trimmed.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Description = Trim(_MyLinkNode.Description)
    End Function
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub
    ''' <summary>
    ''' Both the menu item and the toolbar button land here; ToggleCancelButton(False) runs before
    ''' the cancel request goes to _MTransCtl.
    ''' </summary>
    Private Sub tsbStopSearching_Click(sender As Object, e As EventArgs) Handles tsmStopSearching.Click, tsbStopSearching.Click
        ToggleCancelButton(False)
        _MTransCtl.CancelGetRecords()
    End Sub
    Private Sub ToggleCancelButton(OnOff As Boolean)
    End Sub
    ''' <summary>
    ''' Any exception ends the loop silently, so columns after the failing one keep their current
    ''' widths.
    ''' </summary>
    Private Sub tsbRestoreDefaultColumnWidths_Click(sender As Object, e As EventArgs) Handles tsmRestoreDefaultColumnWidths.Click, tsbRestoreDefaultColumnWidths.Click
        Try
            For Each dgcl As DataGridViewColumn In qgRetTrans.Columns
                dgcl.Width = DefaultColumnWidth(dgcl.Name)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Matching is on the lowercased name, so case is ignored; for example "colSeqNo" becomes
    ''' "colseqno" and gets 35. A null, empty or unlisted name keeps the starting value of 100.
    ''' </summary>
    Private Function DefaultColumnWidth(ByVal colname As String) As Integer
        DefaultColumnWidth = 100
        If colname Is Nothing OrElse colname = "" Then Exit Function
        Select Case colname.ToLower
            Case "colrownumber"
                DefaultColumnWidth = 41 'RN
            Case "colseqno"
                DefaultColumnWidth = 35 'Seq
            Case "colstatus"
                DefaultColumnWidth = 41 'Status
            Case "colmembcode"
                DefaultColumnWidth = 38 'Memb Code
            Case "colretacctcode"
                DefaultColumnWidth = 39 'Ret Acct Code
            Case "colunits"
                DefaultColumnWidth = 42 'Units
            Case "colretbasesalary"
                DefaultColumnWidth = 64 'Base Sal
            Case "colretpaycode"
                DefaultColumnWidth = 36 'Pay Code
            Case "colretgross"
                DefaultColumnWidth = 57 'Gross Sal
            Case "colretcontcode"
                DefaultColumnWidth = 48
            Case "colretrate"
                DefaultColumnWidth = 92 'Ret.. Rate %
            Case "colretcontamt"
                DefaultColumnWidth = 88 'Ret.. Amount
            Case "colbocontrate"
                DefaultColumnWidth = 92 'Bene Rate %
            Case "colbocontamt"
                DefaultColumnWidth = 88 'Beneficiary Amount
            Case "colservbegandate"
                DefaultColumnWidth = 100 'Svc Begin
            Case "colservendeddate"
                DefaultColumnWidth = 100 'Svc END date
            Case "colwrno"
                DefaultColumnWidth = 62 'WR_No
            Case "colauditid"
                DefaultColumnWidth = 77 'auditid
            Case "colauditdate"
                DefaultColumnWidth = 68 'audit Date
            Case "colaudittime"
                DefaultColumnWidth = 70 'audit Time
            Case "colsort"
                DefaultColumnWidth = 32
        End Select
    End Function
    Private Function DecrementMonthID() As Boolean
        Try
            Dim TargetMonthIdx As Integer = qcboMonth.SelectedIndex
            Dim TargetMonthIDidx As Integer = qcboMonthID.SelectedIndex

            ' A blank year, or an empty result from getFullYear, returns False before anything on
            ' the form changes; if TryParse fails, intYear stays 0.
            If qtxtYear.Text.Trim = "" Then Return False
            Dim strYear As String = getFullYear(qtxtYear.Text)
            If strYear = "" Then Return False
            Dim intYear As Integer
            Integer.TryParse(strYear, intYear)


            ' Wrap example: with month ID index 0 and month index 0, the ID index becomes 4, the
            ' month index becomes 12 and the year drops by one.
            TargetMonthIDidx -= 1

            If TargetMonthIDidx < 0 Then
                TargetMonthIDidx = 4
                TargetMonthIdx -= 1
            End If

            If TargetMonthIdx < 0 Then
                TargetMonthIdx = 12
                intYear -= 1
            End If
            ' The year text is rewritten even when the year is unchanged, in the plain integer
            ' form of intYear.
            qtxtYear.Text = intYear.ToString
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the
            ' handler is called by hand, and only when the month actually changes. The month ID is
            ' selected after that handler has run.
            If Not qcboMonth.SelectedIndex = TargetMonthIdx Then
                qcboMonth.SelectedIndex = TargetMonthIdx
                qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs)
            End If
            qcboMonthID.SelectedIndex = TargetMonthIDidx
            Return True
        Catch ex As Exception

        End Try
        ' Reached after any exception; values already written to the controls before the failure
        ' stay in place.
        Return False
    End Function
#End Region
End Class
