' Decides how much of an employee's SSN, external reference and SEID the form may show, and turns
' the search tabs into search requests. The display side reads the GUIEMPID security setting and
' falls back to EMPMASK when it is blank. It sets the captions and returns the texts for the
' display panel, while a single security code drives the grid column. A search runs from doSearch
' through ValidateSearchSpec, plus ValidateIDType for the ID tab, into ProcessSearchRequest and
' then InvokeSearch. The tab's SelectedIndex is passed on unchanged as the request index, and grid
' selection feeds _SelectedEmployee and DisplayEmployee. Tree node tags hold a running index
' followed by one trailing marker character, which the node helpers split and retagNodes
' renumbers.
Imports TELNEZA.AUDITDATA
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Classes
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.Collections
Imports System.Text


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

#Region " Private members "
#End Region
    ''' <summary>
    ''' Chooses the text for an employee's grid cell from a one-character security code. L and R
    ''' show the external reference, and B shows eleven blanks, the same width as the ***-**-####
    ''' form used below. A digit N zeroes the first N SSN characters before formatting, and any
    ''' other code shows the full formatted SSN.
    ''' </summary>
    Private Function EnforceUserSecForGrid(ByVal E As Employee.EMP_DATA, ByVal pUserSec As String) As String
        Select Case pUserSec
            Case "L", "R"
                Return E.ExtRef
            Case "B"
                Return Space(11)
            Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                Dim dispSSN As String = E.SSN
                Dim dispExtRef As Integer = CInt(pUserSec)
                ' The Mid$ statement overwrites in place and keeps the length. For SSN "123456789"
                ' and code "3" the text becomes "000456789" before formatting.
                Mid$(dispSSN, 1, dispExtRef) = StrDup(dispExtRef, "0"c)
                Return modGlobal.FormatSSN(dispSSN)
            Case Else
                Return modGlobal.FormatSSN(E.SSN)
        End Select
    End Function
    Private Sub ClearDisplay()
    End Sub
    ''' <summary>
    ''' Returns three texts for the panel: index 0 goes beside lblSSNCaption, index 1 beside
    ''' lblExtRefCaption, and index 2 is the SEID. It also sets those captions and their visibility.
    ''' Any exception, such as an SSN shorter than an @ position in the mask, makes the whole result
    ''' Nothing.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(ByVal e As Employee.EMP_DATA) As String()
        ' Pad width for external references, taken from the digit at position 10 of GUIEMPID when
        ' there is one, otherwise 1.
        Dim displayedExr As Integer = 1
        Dim SSN(2) As String
        Try
            ' GUIEMPID layout as read below: character 0 is the mode, characters 1 to 9 are the
            ' mask, character 10 is the pad width, character 13 switches the SEID on, and
            ' characters 14 to 23 are the SEID caption.
            Dim emps As String = EntryPoint._SecuritySettings.Item("GUIEMPID")
            ' A blank GUIEMPID does nothing in this branch and drops through to the EMPMASK
            ' handling after the End If.
            If String.IsNullOrEmpty(Trim$(emps)) Then
            ElseIf Not String.IsNullOrEmpty(Trim$(emps)) Then
                If emps.Length > 10 Then
                    If IsNumeric(emps.Substring(10, 1)) Then
                        displayedExr = CInt(emps.Substring(10, 1))
                    End If
                End If
                Dim firstToken As String
                ' Ten leading blanks mean no mode and no mask, so the full SSN is shown. The
                ' method returns before any SEID handling, leaving lblSEIDCaption as it was.
                If Mid$(emps, 1, 10) = Space(10) Then
                    Me.lblExtRefCaption.Visible = False
                    lblSSNCaption.Text = "SSN :"
                    lblSSNCaption.Tag = "SSN :"
                    SSN(0) = modGlobal.FormatSSN(e.SSN)
                    Return SSN
                End If
                firstToken = CStr(emps.Chars(0))
                Select Case firstToken
                    Case "#"
                        '*** initial caption settings ***
                        Me.lblExtRefCaption.Visible = False
                        ' A missing or non-numeric ExtRef is forced to "0" so that CInt below
                        ' cannot fail. A zero ExtRef counts as no external reference.
                        If e.ExtRef Is Nothing Then
                            e.ExtRef = "0"
                        ElseIf IsNumeric(e.ExtRef) = False Then
                            e.ExtRef = "0"
                        End If
                        '*** if user is not allowed to see security ''do the extref
                        If CInt(e.ExtRef) <> 0 Then
                            '***   no ssn is allowed to see ... 
                            '***   allow the user to see the extref 
                            lblSSNCaption.Text = "Ext Ref# :"
                            lblSSNCaption.Tag = "Ext Ref# :"
                            ' PadLeft only lengthens. With a width of 6, ExtRef "42" becomes
                            ' "000042", while a longer ExtRef is left as it is.
                            SSN(0) = e.ExtRef.PadLeft(displayedExr, "0"c)
                        Else
                            '*** Allow no body to see the SSN and ExtRef is not there
                            lblSSNCaption.Text = "SSN :"
                            lblSSNCaption.Tag = "SSN :"
                            SSN(0) = modGlobal.FormatSSN(StrDup(9, "*"c))
                        End If
                    Case "*"
                        '*** initial captions ***
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        SSN(0) = modGlobal.FormatSSN(StrDup(9, "*"c))
                    Case "%"
                        '*** initial captions ***
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        SSN(0) = "***-**-" & Mid$(e.SSN, 6, 4)
                    Case "S"
                        '*** initial caption settings ***
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        '*** then get the mask itself ***
                        Dim mask As String = Mid$(emps, 2, 9)
                        '*** do masking 
                        Dim sb As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            '*** account for a mask containing @ ***
                            If Mid(mask, i, 1) = "@"c Then
                                sb.Append(e.SSN.Chars(i - 1))
                            Else
                                sb.Append(mask.Chars(i - 1))
                            End If
                        Next
                        SSN(0) = modGlobal.FormatSSN(sb.ToString)
                    ' Shows the external reference when it is non-zero. Otherwise it shows the
                    ' masked SSN, and when the mask contains any @, spaces left in the formatted
                    ' result become asterisks.
                    Case "E"
                        '*** initial caption settings ***
                        Me.lblExtRefCaption.Visible = False
                        If e.ExtRef Is Nothing Then
                            e.ExtRef = "0"
                        ElseIf IsNumeric(e.ExtRef) = False Then
                            e.ExtRef = "0"
                        End If
                        '*** if user is allowed to see security ''donot do the extref
                        If CInt(e.ExtRef) <> 0 Then
                            '***   no ssn is allowed to see ... 
                            lblSSNCaption.Text = "Ext Ref# :"
                            lblSSNCaption.Tag = "Ext Ref# :"
                            SSN(0) = e.ExtRef.PadLeft(displayedExr, "0"c)
                        Else
                            '***   allow the user to see the SSN
                            lblSSNCaption.Text = "SSN :"
                            lblSSNCaption.Tag = "SSN :"
                            '*** and get the mask itself
                            Dim mask As String = Mid$(emps, 2, 9)
                            '*** was masking requested at all ?
                            Dim hasMasking As Boolean = mask.Contains("@"c)
                            '*** do masking 
                            Dim sb As New System.Text.StringBuilder
                            For i As Integer = 1 To mask.Length
                                If Mid(mask, i, 1) = "@" Then
                                    sb.Append(e.SSN.Chars(i - 1))
                                Else
                                    sb.Append(mask.Chars(i - 1))
                                End If
                            Next
                            SSN(0) = modGlobal.FormatSSN(sb.ToString)
                            If hasMasking Then SSN(0) = SSN(0).Replace(Space(1), "*")
                        End If
                    ' Two-line display: the masked SSN goes on top in index 0 and the padded
                    ' external reference, or "no extref", below it in index 1.
                    Case "1"
                        '*** initial caption settings ***
                        Me.lblExtRefCaption.Visible = True
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        lblExtRefCaption.Text = "Ext Ref# :"
                        lblExtRefCaption.Tag = "Ext Ref# :"
                        '** the upper SSN ***
                        Dim mask As String = Mid$(emps, 2, 9)
                        Dim hasMasking As Boolean = mask.Contains("@"c)
                        '*** do masking 
                        Dim sb As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            If Mid(mask, i, 1) = "@" Then
                                sb.Append(e.SSN.Chars(i - 1))
                            Else
                                sb.Append(mask.Chars(i - 1))
                            End If
                        Next
                        SSN(0) = modGlobal.FormatSSN(sb.ToString)
                        If hasMasking Then SSN(0) = SSN(0).Replace(Space(1), "*")
                        '*** the lower ExtRef ***
                        If e.ExtRef Is Nothing Then
                            e.ExtRef = "0"
                        ElseIf IsNumeric(e.ExtRef) = False Then
                            e.ExtRef = "0"
                        End If
                        If CInt(e.ExtRef) <> 0 Then
                            SSN(1) = e.ExtRef.PadLeft(displayedExr, "0"c)
                        Else
                            SSN(1) = "no extref"
                        End If
                    ' Same two lines as mode 1 but swapped: the external reference is on top under
                    ' the SSN label control, and the masked SSN is in index 1.
                    Case "2"
                        '*** initial caption settings ***
                        Me.lblExtRefCaption.Visible = True
                        lblSSNCaption.Text = "Ext Ref# :"
                        lblSSNCaption.Tag = "Ext Ref# :"
                        lblExtRefCaption.Text = "SSN :"
                        lblExtRefCaption.Tag = "SSN :"
                        '*** do extref first 
                        If e.ExtRef Is Nothing Then
                            e.ExtRef = "0"
                        ElseIf IsNumeric(e.ExtRef) = False Then
                            e.ExtRef = "0"
                        End If
                        If CInt(e.ExtRef) <> 0 Then
                            SSN(0) = e.ExtRef.PadLeft(displayedExr, "0"c)
                        Else
                            SSN(0) = "no extref"
                        End If
                        Dim mask As String = Mid$(emps, 2, 9)
                        Dim hasMasking As Boolean = mask.Contains("@"c)
                        '*** do masking 
                        Dim sb As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            If Mid(mask, i, 1) = "@" Then
                                sb.Append(e.SSN.Chars(i - 1))
                            Else
                                sb.Append(mask.Chars(i - 1))
                            End If
                        Next
                        SSN(1) = modGlobal.FormatSSN(sb.ToString)
                        If hasMasking Then SSN(1) = SSN(1).Replace(Space(1), "*")
                    ' An unknown mode character shows only asterisks, so an unexpected setting
                    ' reveals nothing.
                    Case Else
                        '*** initial settings and captions
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        SSN(0) = modGlobal.FormatSSN(StrDup(9, "*"c))
                End Select

                '** set the SEID
                With Me
                    ' The SEID part is read only when the setting reaches position 13. A shorter
                    ' setting hides the SEID caption.
                    If (emps.Length >= 14) Then
                        Dim useSEID As Boolean = False
                        Dim seidIdx As String = emps.Substring(13, 1)
                        If (Not String.IsNullOrEmpty(seidIdx)) Then
                            ' seidIdx is a single character, so this is true only for "1" or "3".
                            useSEID = ("13").Contains(seidIdx)
                        End If

                        Dim seidCap As String = Nothing
                        If (useSEID) Then
                            ' The caption comes from characters 14 to 23 when the setting is long
                            ' enough. A blank caption becomes "ID:", and a colon is added when
                            ' missing, so "Badge" becomes "Badge:".
                            If (emps.Length >= 24) Then
                                seidCap = Trim(emps.Substring(14, 10))
                                If (String.IsNullOrEmpty(seidCap)) Then
                                    seidCap = "ID:"
                                ElseIf (Not seidCap.Substring(seidCap.Length - 1) = ":") Then
                                    seidCap = seidCap & ":"
                                End If
                            Else
                                seidCap = "ID:"
                            End If
                        End If

                        With .lblSEIDCaption
                            .Visible = useSEID
                            If (.Visible) Then
                                .Text = seidCap
                                .Tag = seidCap
                                ' Only a visible SEID caption fills index 2. Otherwise that slot
                                ' stays Nothing.
                                SSN(2) = Employee.GetSEIDStringForEmployee(Employee.FromStructure(e), True)
                            End If
                        End With
                    Else
                        With .lblSEIDCaption
                            .Visible = False
                        End With
                    End If
                End With
                ' Jumps past the EMPMASK fallback to the final Return, so GUIEMPID wins whenever
                ' it is non-blank.
                Exit Try
            End If

            ' Reached only when GUIEMPID is blank. EMPMASK never shows an SEID.
            lblSEIDCaption.Visible = False
            emps = EntryPoint._SecuritySettings.Item("EMPMASK")
            If Not String.IsNullOrEmpty(Trim$(emps)) Then
                ' The whole EMPMASK value is compared, so only exactly "#", "*" or "%" select a
                ' mode. Anything longer shows asterisks.
                Select Case emps
                    Case "#"
                        '*** initial caption settings ***
                        Me.lblExtRefCaption.Visible = False
                        If e.ExtRef Is Nothing Then
                            e.ExtRef = "0"
                        ElseIf IsNumeric(e.ExtRef) = False Then
                            e.ExtRef = "0"
                        End If
                        '*** if user is not allowed to see security ''do the extref
                        If CInt(e.ExtRef) <> 0 Then
                            '***   no ssn is allowed to see ... 
                            '***   allow the user to see the extref 
                            lblSSNCaption.Text = "Ext Ref# :"
                            lblSSNCaption.Tag = "Ext Ref# :"
                            ' Unlike the GUIEMPID path, the external reference is shown here
                            ' without padding.
                            SSN(0) = e.ExtRef
                        Else
                            '*** Allow no body to see the SSN and ExtRef is not there
                            lblSSNCaption.Text = "SSN :"
                            lblSSNCaption.Tag = "SSN :"
                            SSN(0) = modGlobal.FormatSSN(StrDup(9, "*"c))
                        End If
                    Case "*"
                        '*** initial captions ***
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        SSN(0) = modGlobal.FormatSSN(StrDup(9, "*"c))
                    Case "%"
                        '*** initial captions ***
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        ' Keeps only the last four SSN characters: SSN "123456789" shows as
                        ' "***-**-6789".
                        SSN(0) = "***-**-" & Mid$(e.SSN, 6, 4)
                    Case Else
                        '*** initial settings and captions
                        Me.lblExtRefCaption.Visible = False
                        lblSSNCaption.Text = "SSN :"
                        lblSSNCaption.Tag = "SSN :"
                        SSN(0) = modGlobal.FormatSSN(StrDup(9, "*"c))
                End Select
            Else
                ' With both settings blank, the full formatted SSN is shown.
                Me.lblExtRefCaption.Visible = False
                lblSSNCaption.Text = "SSN :"
                lblSSNCaption.Tag = "SSN :"
                Me.lblSEIDCaption.Visible = False
                SSN(0) = modGlobal.FormatSSN(e.SSN)
            End If
        Catch ex As Exception
            SSN = Nothing
        End Try
        Return SSN
    End Function
    ''' <summary>
    ''' Keeps digits, turns every other character into "?", then pads with "?" to at least nine
    ''' characters. For example "12-34" becomes "12?34????", and longer input keeps its length. A
    ''' Nothing argument throws on ssn.Length.
    ''' </summary>
    Public Function PadSSN(ByVal ssn As String) As String
        Dim sb As New System.Text.StringBuilder
        PadSSN = Nothing
        For i As Integer = 0 To ssn.Length - 1
            If IsNumeric(ssn(i).ToString) Then
                sb.Append(ssn(i), 1)
            Else
                sb.Append(Space(1))
            End If
        Next
        sb.Replace(Space(1), "?"c)
        If sb.Length < 9 Then
            sb.Append("?"c, 9 - sb.Length)
        End If
        PadSSN = sb.ToString
    End Function
#Region " Private methods "
    ''' <summary>
    ''' Entry point for a search. It is ignored while _IsSearching is set or when validation fails,
    ''' and otherwise sends the tab's SelectedIndex on as the request index.
    ''' </summary>
    Private Sub doSearch()
        With Me
            '*** if there is a search going on ***
            If ._IsSearching Then
                Exit Sub
            End If
            '*** if the params are NOT valid
            If Not .ValidateSearchSpec() Then
                Exit Sub
            End If
            '*** else get ssn into the search
            If tabSearch.SelectedIndex = 0 Then
                .ProcessSearchRequest(0)
                '*** else get extref into the search
            ElseIf tabSearch.SelectedIndex = 2 Then
                .ProcessSearchRequest(2)
                '*** else get lname into the search
            ElseIf tabSearch.SelectedIndex = 1 Then
                .ProcessSearchRequest(1)
                '*** else get lname into the search
            Else
                ' Tabs beyond 2 also need ValidateIDType. That function passes only a blank ID
                ' type, so a filled ID type stops the search with an error mark.
                If Not .ValidateIDType(.txtIDType.Text) Then
                    Exit Sub
                Else
                    .ProcessSearchRequest(3)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Blank or Nothing input is returned unchanged. Otherwise the trimmed value is passed to
    ''' GetFixedLengthString with length 6 and fill character "0". That length matches the six
    ''' characters the ID tab treats as an external reference.
    ''' </summary>
    Public Function padExtRef(ByVal extRef As String) As String
        If Not String.IsNullOrEmpty(Trim$(extRef)) Then
            extRef = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim$(extRef), 6, "0"c, False)
        End If
        Return extRef
    End Function
    ''' <summary>
    ''' Runs the request for one tab index. Index 0 reads txtSSN, 1 reads txtExtRef, 2 reads txtName
    ''' and 3 reads txtID, and each reaches InvokeSearch with the same index.
    ''' </summary>
    Private Sub ProcessSearchRequest(ByVal idx As Integer)
        With Me
            Select Case idx
                Case 0
                    '*** if textbox is empty then notify the user that 
                    '*** Name cannot be empty
                    If String.IsNullOrEmpty(.txtSSN.Text) Then
                        ' On an empty box the user is told, any progress display is closed, and
                        ' the box is cleared and focused. CloseProgress errors are swallowed
                        ' because there may be no progress display open.
                        MsgBox("Please enter a search string", MsgBoxStyle.Critical)
                        Try

                            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                        Catch ex As Exception

                        End Try
                        With .txtSSN
                            .Clear()
                            .Focus()
                        End With
                        Exit Sub
                    End If
                    ' DoEvents lets pending UI messages be processed before the status text
                    ' changes and the search starts.
                    Application.DoEvents()
                    .DisplayStatus("Invoking search by SSN")
                    .InvokeSearch(idx)
                Case 1
                    '*** if textbox is empty then notify the user that 
                    '*** Name cannot be empty
                    If .txtExtRef.Text = Nothing Then
                        MsgBox("Please enter a search string", MsgBoxStyle.Critical)
                        Try
                            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                        Catch ex As Exception

                        End Try
                        With .txtExtRef
                            .Clear()
                            .Focus()
                            .SelectAll()
                        End With
                        Exit Sub
                    End If
                    Application.DoEvents()
                    .DisplayStatus("Invoking search by External Reference Number")
                    .InvokeSearch(idx)
                Case 2
                    '*** if textbox is empty then notify the user that 
                    '*** Name cannot be empty
                    If .txtName.Text = Nothing Then
                        MsgBox("Please enter a search string", MsgBoxStyle.Critical)
                        Try

                            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                        Catch ex As Exception

                        End Try
                        With .txtName
                            .Clear()
                            .Focus()
                            .SelectAll()
                        End With
                        Exit Sub
                    End If
                    Application.DoEvents()
                    .DisplayStatus("Invoking search by Last Name")
                    .InvokeSearch(idx)
                Case 3
                    ' The trimmed ID length picks the status message. Nine characters count as an
                    ' SSN, six or fewer as an external reference, and seven, eight or more than
                    ' nine are rejected. An empty ID is length 0 and would take the external
                    ' reference path.
                    Dim stripped_id As String = Trim$(.txtID.Text)
                    If stripped_id.Length = 9 Then
                        Application.DoEvents()
                        .DisplayStatus("Invoking search by SSN")
                        .InvokeSearch(idx)
                    ElseIf stripped_id.Length <= 6 Then
                        Application.DoEvents()
                        .DisplayStatus("Invoking search by External Reference Number")
                        .InvokeSearch(idx)
                    Else
                        MsgBox("Please enter a valid ID", MsgBoxStyle.Critical)
                        Try

                            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                        Catch ex As Exception

                        End Try
                        .txtID.Focus()
                        .txtID.SelectAll()
                        Exit Sub
                    End If
            End Select
        End With
    End Sub
    ''' <summary>
    ''' A blank ID type passes. Any other value sets the error mark and, with no Return reached,
    ''' yields the Boolean default False.
    ''' </summary>
    Private Function ValidateIDType(ByVal idType As String) As Boolean
        If String.IsNullOrEmpty(Trim$(idType)) Then
            Return True
        End If
        With Me
            Dim ErrorMessage As String = "Please enter a valid ID type"
            .ErrorProvider1.SetError(.txtIDType, ErrorMessage)
        End With
    End Function
    ''' <summary>
    ''' Grid selection handler. It leaves at once when the grid shows no cell or the first displayed
    ''' value is Nothing, and the catch covers a FirstDisplayedCell of Nothing.
    ''' </summary>
    Private Sub ShowSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            '** if no records were loaded in the datagrid
            '** that is the datagrid is empty
            '** then nothing needs to be shown on the right side of the search bar
            If grdResults.FirstDisplayedCell.Value Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        Dim ssn As String = Nothing
        Dim selectedEmp As Employee.EMP_DATA
        Dim selectedEmpTag As Employee.EMP_DATA = Nothing
        Try
            '** retrieve employee structure from the tag 
            '** on the last column in the row 
            selectedEmp = CType(If(grdResults.CurrentRow.Tag Is Nothing, selectedEmpTag, grdResults.CurrentRow.Tag), Employee.EMP_DATA)
            '************* FIX: 5/16/2012 - District validation in shown employee ****************
            If selectedEmp.District Is Nothing Then
                Exit Sub
            End If
            If Not IsDistrictAllowed(selectedEmp.District) Then Exit Sub

            '************* FIX: 5/16/2012 - District validation in shown employee ****************
            '** display it
            _SelectedEmployee = selectedEmp
            ssn = Me.SelectedEmployee.SSN
        Catch ex As Exception
        End Try
        ' A missing SSN, including after any exception above, clears the selection instead of
        ' displaying it.
        If (ssn Is Nothing) Then
            _SelectedEmployee = Nothing
            Exit Sub
        End If
        DisplayEmployee(Me.SelectedEmployee)
    End Sub
    ''' <summary>
    ''' Moves the grid to a row and opens it as if it had been double-clicked. Negative indexes are
    ''' ignored and exceptions are swallowed.
    ''' </summary>
    Private Sub GoToRow(ByVal rowindex As Integer)
        If rowindex < 0 Then Exit Sub
        Try
            grdResults.GoToRow(rowindex)
            ' One-shot suppression: when the flag is set, the move happens without the
            ' double-click handling, and the flag is cleared for the next call.
            If _donotProcessLoadOfMultipleDataforms Then
                _donotProcessLoadOfMultipleDataforms = False
                Exit Sub
            End If
            ' These flags tell HandleGridRowDoubleClick that the call came from a grid row and not
            ' from the dropdown. The grid flag is reset afterwards.
            _invokedByGridDoubleClick = True
            _invokedByDropdownSelection = False
            HandleGridRowDoubleClick(grdResults, New System.EventArgs)
            _invokedByGridDoubleClick = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds the list text as "LName, FName" through Employee.getDisplayedName. It adds the
    ''' district in parentheses only when that district differs from TELTANORClass.UserDiNo, for
    ''' example "LName, FName (district)".
    ''' </summary>
    Private Function getListName(ByVal emp As Employee) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append(Employee.getDisplayedName(emp))
        If emp.District <> TELTANORClass.UserDiNo Then
            sb.Append(Space(1))
            sb.Append("(")
            sb.Append(emp.District)
            sb.Append(")")
        End If
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Formats "Last, First Middle" with each part trimmed. The middle name and its space are left
    ''' out when the middle name is blank.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee.EMP_DATA) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append(Trim$(emp.LName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim$(emp.FName))
        If Not String.IsNullOrEmpty(Trim$(emp.MName)) Then
            sb.Append(Space(1))
            sb.Append(Trim$(emp.MName))
        End If
        Return sb.ToString
    End Function
    Private Function getHeader() As String
        Return _CurrNodeText
    End Function
    ''' <summary>
    ''' Checks the search box of the active tab and then that a district is chosen, marking the
    ''' first failure with ErrorProvider1. The marks are cleared only when every check passes.
    ''' </summary>
    Private Function ValidateSearchSpec() As Boolean
        '*** if ssn or extrefnumer or last name / firstname is empty ... show error
        Select Case tabSearch.SelectedIndex
            ' Trim$ of an empty or blank box gives an empty string, which compares equal to
            ' Nothing.
            Case 1 : If Trim$(Me.txtExtRef.Text) = Nothing Then
                    Dim ErrorMessage As String = "Please type an External reference number to search"
                    '*** set the error provider
                    ErrorProvider1.SetError(Me.txtExtRef, ErrorMessage)
                    Return False
                End If
            Case 2
                If Trim$(Me.txtName.Text) = Nothing Then
                    Dim ErrorMessage As String = Nothing
                    ErrorMessage = "Please type a name to search"
                    '*** set the error provider
                    ErrorProvider1.SetError(Me.txtName, ErrorMessage)
                    Return False
                End If
            Case 0
                Dim ErrorMessage As String = Nothing
                If String.IsNullOrEmpty(Trim$(Me.txtSSN.Text)) Then
                    ErrorMessage = "Please type a SSN to search"
                    '*** set the error provider
                    ErrorProvider1.SetError(Me.txtSSN, ErrorMessage)
                    Return False
                End If
            Case 3
                If Trim$(Me.txtID.Text) = Nothing Then
                    Dim ErrorMessage As String = Nothing
                    ErrorMessage = "Please type an ID to search"
                    '*** set the error provider
                    ErrorProvider1.SetError(Me.txtID, ErrorMessage)
                    Return False
                End If
        End Select
        ' The district check runs for every tab, including any tab index the cases above do not
        ' list.
        If Trim$(Me.cboDistricts.Text) = Nothing Then
            Dim ErrorMessage As String = "Please select a district from the dropdown list"
            '*** set the error provider
            ErrorProvider1.SetError(Me.cboDistricts, ErrorMessage)
            Return False
        End If
        ErrorProvider1.Clear()
        Return True
    End Function
    ''' <summary>
    ''' Node tags are a running index followed by one marker character. This returns the tag minus
    ''' its last character, so index 12 plus a marker gives "12". An empty tag throws, and a Nothing
    ''' tag throws on Length.
    ''' </summary>
    Private Function GetAbsoluteIndexofNode(ByVal node As TreeNode) As String
        Dim ret As String = CType(node.Tag, String)
        Return ret.Substring(0, ret.Length - 1)
    End Function
    Private Function GetAbsoluteIndexofNode(ByVal nodeTag As Object) As String
        Dim ret As String = CType(nodeTag, String)
        Return ret.Substring(0, ret.Length - 1)
    End Function
    ''' <summary>
    ''' Returns only the last tag character, the marker that retagNodes keeps when renumbering.
    ''' </summary>
    Private Function GetTopOrSub(ByVal node As TreeNode) As String
        Dim ret As String = CType(node.Tag, String)
        Return ret.Substring(ret.Length - 1)
    End Function
    Private Function GetTopOrSub(ByVal nodeTag As Object) As String
        Dim ret As String = CType(nodeTag, String)
        Return ret.Substring(ret.Length - 1)
    End Function
    ''' <summary>
    ''' Renumbers every node from 0 in the order GetAllNodes returns them, keeping each node's
    ''' marker character. The third node with marker m becomes "2m".
    ''' </summary>
    Private Sub retagNodes()
        Dim nodes As ArrayList = GetAllNodes(treeMain)
        Dim replacementNodeIndex As Integer = 0
        Dim newtag As String
        For Each node As TreeNode In nodes
            Dim topOrSub As String = GetTopOrSub(node)
            newtag = replacementNodeIndex & topOrSub
            node.Tag = newtag
            ' The node that getNodeFromFullPath returns for this node's path receives the same new
            ' tag.
            Dim tn As TreeNode = getNodeFromFullPath(treeMain, node.FullPath)
            If tn IsNot Nothing Then
                tn.Tag = newtag
            End If
            tn = getNodeFromFullPath(treeMain, node.FullPath)
            If tn IsNot Nothing Then
                tn.Tag = newtag
            End If
            ' The counter grows once per node, so the indexes have no gaps.
            replacementNodeIndex = replacementNodeIndex + 1
        Next
    End Sub
#End Region
End Class
