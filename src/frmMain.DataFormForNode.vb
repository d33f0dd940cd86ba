' Opens the form that matches a node picked in the main tree. LoadDataFormForNodes skips null and
' top-level nodes and any node that is not a LinkNode. It then switches on the node's trimmed
' MasterFileID to pick a form. For most codes it reuses a form cached in a frmMain field, and it
' makes a new one only when the field is empty or the form has been disposed. Before any form is
' shown, the method fills in the wait message, sets the shared employee colour mode and sets
' _CurrDataFormMode from the node's SecurityFlag. It then disables treeMain and shows and
' activates the chosen form.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDataBases

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    ''' <summary>
    ''' Each Case either shows a message box and leaves, or fills three things: msg, the target form
    ''' in Xfrm_MDI, and that form's MyLinkNode. Only the second kind reaches the shared tail after
    ''' End Select.
    ''' </summary>
    Private Sub LoadDataFormForNodes(ByVal node As TreeNode)
        Dim msg As String = Nothing
        Dim Xfrm_MDI As Form = Nothing
        Dim MyLinkNode As LinkNode
        Dim frmCARTPI As frmCARTPI
        Dim tMapID As String
        Dim tStrsExtra As String
        Dim tPersExtra As String
        ' A null node leaves _CurrNodeText as it was. A top-level node (one with no Parent) clears
        ' it. In both cases no form is opened.
        If node Is Nothing Then Exit Sub
        If node.Parent Is Nothing Then
            _CurrNodeText = Nothing
            Exit Sub
        End If
        ' The text is stored before the LinkNode check. So a child node that is a plain TreeNode
        ' still updates _CurrNodeText, even though it opens nothing.
        _CurrNodeText = node.Text
        ' TryCast returns Nothing instead of throwing when the node is some other TreeNode type.
        ' That makes the next line a quiet exit.
        MyLinkNode = TryCast(node, LinkNode)
        If MyLinkNode Is Nothing Then Exit Sub
        ' Trimming lets an ID stored with padding, such as "OP01  ", still match its Case label.
        tMapID = Trim(MyLinkNode.MasterFileID)

        ' Codes OP01, OP02, OP03, OP35, OP36 and OP37 are the cases that first require a selected
        ' employee. IDs with no Case of their own, including an empty ID, fall to Case Else.
        Select Case tMapID
            Case "OP01"
                ' In Visual Basic, string = treats Nothing and "" as equal. So this catches both
                ' "no employee ever chosen" and "an employee with a blank SSN".
                If SelectedEmployee.SSN = vbNullString Then
                    MsgBox("Please select an employee", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                    Exit Sub
                End If
                ' The district check runs only after the SSN check passes, so it always sees a
                ' chosen employee. A refusal exits before any form is created.
                If Not IsDistrictAllowed(SelectedEmployee.District) Then
                    MsgBox("You are not allowed to view employees of district " & SelectedEmployee.District, _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
                           ApplicationFriendlyName & " Security")
                    Exit Sub
                End If
                ' Example: node text "  Retirement " with a displayed name "Smith, Ann" gives
                ' "Loading Retirement for Smith, Ann...".
                msg = "Loading " & Trim(_CurrNodeText) & " for " _
                & Employee.getDisplayedName(Employee.FromStructure(SelectedEmployee)) & "..."
                ' A closed non-modal form is disposed and cannot be shown again. So the field is
                ' refilled with a new instance whenever the old one was closed; otherwise the open
                ' form is reused.
                If _RetMasterForm Is Nothing OrElse _RetMasterForm.IsDisposed Then
                    _RetMasterForm = New frmRetMaster
                End If
                Xfrm_MDI = _RetMasterForm
                ' MyLinkNode is assigned on every selection, not only on creation, so a reused
                ' form always holds the node that was just clicked.
                _RetMasterForm.MyLinkNode = MyLinkNode
            Case "OP02" ' Employee personal data
                If SelectedEmployee.SSN = vbNullString Then
                    MsgBox("Please select an employee", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                    Exit Sub
                End If
                If Not IsDistrictAllowed(SelectedEmployee.District) Then
                    MsgBox("You are not allowed to view employees of district " & SelectedEmployee.District, _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
                           ApplicationFriendlyName & " Security")
                    Exit Sub
                End If
                ' The extra text is reset on each call. That way a non-zero preset date adds
                ' nothing to the message.
                tPersExtra = ""
                ' When _PERSPresetDate is a zero date, the wait message gets a second line.
                ' Example: "Loading PERS for Smith, Ann" then a new line "Getting latest open
                ' period ...".
                If isZeroDate(_PERSPresetDate) Then _
                    tPersExtra = vbNewLine & "Getting latest open period"
                msg = "Loading " & Trim(_CurrNodeText) & " for " & _
                    Employee.getDisplayedName(Employee.FromStructure(SelectedEmployee)) & _
                    tPersExtra & " ..."
                ' A new form gets no CurrentEmployee here. Only a form that already exists and
                ' reports _IsLoaded is pushed the current _SelectedEmployee. This lets a form that
                ' stays open switch to the newly chosen employee.
                If _PERSDataForm Is Nothing OrElse _PERSDataForm.IsDisposed Then
                    _PERSDataForm = New frmPERSData
                ElseIf _PERSDataForm._IsLoaded Then
                    _PERSDataForm.CurrentEmployee = _SelectedEmployee
                End If
                Xfrm_MDI = _PERSDataForm
                _PERSDataForm.MyLinkNode = MyLinkNode
            ' Same steps as OP02, but using the STRS preset date, the _STRSDataForm field and
            ' frmSTRSData.
            Case "OP03" ' Employee personal data
                If SelectedEmployee.SSN = vbNullString Then
                    MsgBox("Please select an employee", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                    Exit Sub
                End If
                If Not IsDistrictAllowed(SelectedEmployee.District) Then
                    MsgBox("You are not allowed to view employees of district " & SelectedEmployee.District, _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
                           ApplicationFriendlyName & " Security")
                    Exit Sub
                End If
                ' Cleared on every pass so that a non-zero _STRSPresetDate yields a one-line
                ' message.
                tStrsExtra = ""
                If isZeroDate(_STRSPresetDate) Then _
                    tStrsExtra = vbNewLine & "Getting latest open period"
                msg = "Loading " & Trim(_CurrNodeText) & " for " & _
                    Employee.getDisplayedName(Employee.FromStructure(SelectedEmployee)) & _
                    tStrsExtra & " ..."
                ' As with the PERS form, only an existing form that has already loaded gets the
                ' new employee. A freshly built form is left to pick up the employee by its own
                ' means.
                If _STRSDataForm Is Nothing OrElse _STRSDataForm.IsDisposed Then
                    _STRSDataForm = New frmSTRSData
                ElseIf _STRSDataForm._IsLoaded Then
                    _STRSDataForm.CurrentEmployee = _SelectedEmployee
                End If
                Xfrm_MDI = _STRSDataForm
                _STRSDataForm.MyLinkNode = MyLinkNode
            ' OP04 to OP07 exit before the wait dialog and the mode change. So _CurrDataFormMode
            ' and the tree's enabled state stay as they were.
            Case "OP04"
                MsgBox("This function is not implemented", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                Exit Sub
            Case "OP05"
                MsgBox("This function is not implemented", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                Exit Sub
            Case "OP06"
                MsgBox("This function is not implemented", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                Exit Sub
            Case "OP07"
                MsgBox("This function is not implemented", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                Exit Sub
            ' OP08 and OP09 both build frmTransCtl but keep them in separate fields. Each code
            ' therefore has its own instance, and both can be open at once.
            Case "OP08" 'STRS Pics and Status View
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTPCSform Is Nothing OrElse _CARTPCSform.IsDisposed Then
                    _CARTPCSform = New frmTransCtl
                End If
                Xfrm_MDI = _CARTPCSform
                _CARTPCSform.MyLinkNode = MyLinkNode
            Case "OP09" ' CART PCS Form
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTPCPform Is Nothing OrElse _CARTPCPform.IsDisposed Then
                    _CARTPCPform = New frmTransCtl
                End If
                Xfrm_MDI = _CARTPCPform
                _CARTPCPform.MyLinkNode = MyLinkNode
            ' OP10 to OP13 share frmPERSSTRSPreListandFinal and are told apart only by LaunchType.
            ' Each code has its own cached form, and its LaunchType is set again on every
            ' selection, even when the form is reused.
            Case "OP10" 'PICN and Status -Pre-List - STRS
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTPLSform Is Nothing OrElse _CARTPLSform.IsDisposed Then
                    _CARTPLSform = New frmPERSSTRSPreListandFinal
                End If
                _CARTPLSform.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.STRS_PRELIST
                Xfrm_MDI = _CARTPLSform
                _CARTPLSform.MyLinkNode = MyLinkNode
            Case "OP11" 'PICN and Status Final
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTFLSform Is Nothing OrElse _CARTFLSform.IsDisposed Then
                    _CARTFLSform = New frmPERSSTRSPreListandFinal
                End If
                _CARTFLSform.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.STRS_FINAL
                Xfrm_MDI = _CARTFLSform
                _CARTFLSform.MyLinkNode = MyLinkNode
            Case "OP12" ' CART Prelist PERS
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTPLPform Is Nothing OrElse _CARTPLPform.IsDisposed Then
                    _CARTPLPform = New frmPERSSTRSPreListandFinal
                End If
                _CARTPLPform.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.PERS_PRELIST
                Xfrm_MDI = _CARTPLPform
                _CARTPLPform.MyLinkNode = MyLinkNode
            Case "OP13" ' CART Final Transaction Trans PERS
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTFLPform Is Nothing OrElse _CARTFLPform.IsDisposed Then
                    _CARTFLPform = New frmPERSSTRSPreListandFinal
                End If
                _CARTFLPform.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.PERS_FINAL
                Xfrm_MDI = _CARTFLPform
                _CARTFLPform.MyLinkNode = MyLinkNode
            Case "OP14"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                ' OP14 and OP15 open the STRS and PERS load forms. Neither checks for a selected
                ' employee.
                If _STRSLoadForm Is Nothing OrElse _STRSLoadForm.IsDisposed Then
                    _STRSLoadForm = New frmSTRSLoad
                End If
                Xfrm_MDI = _STRSLoadForm
                _STRSLoadForm.MyLinkNode = MyLinkNode
            Case "OP15" ' PERS Transmission
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _PERSLoadForm Is Nothing OrElse _PERSLoadForm.IsDisposed Then
                    _PERSLoadForm = New frmPERSLoad
                End If
                Xfrm_MDI = _PERSLoadForm
                _PERSLoadForm.MyLinkNode = MyLinkNode

            ' The report forms from OP16 on get ReportSelection, a lowercase code, set again on
            ' each selection. For example, OP16 passes "rca820" to frmRCA820.
            Case "OP16"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA820form Is Nothing OrElse _RCA820form.IsDisposed Then
                    _RCA820form = New frmRCA820
                End If
                _RCA820form.ReportSelection = "rca820"
                Xfrm_MDI = _RCA820form
                _RCA820form.MyLinkNode = MyLinkNode
            Case "OP17"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA825form Is Nothing OrElse _RCA825form.IsDisposed Then
                    _RCA825form = New frmRCA825
                End If
                _RCA825form.ReportSelection = "rca825"
                Xfrm_MDI = _RCA825form
                _RCA825form.MyLinkNode = MyLinkNode
            Case "OP18"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA610form Is Nothing OrElse _RCA610form.IsDisposed Then
                    ' OP18 and OP19 follow the same report pattern, but with list forms whose
                    ' class names differ from their report codes.
                    _RCA610form = New frmEmployeeCommentList_RCA610
                End If
                _RCA610form.ReportSelection = "rca610"
                Xfrm_MDI = _RCA610form
                _RCA610form.MyLinkNode = MyLinkNode
            Case "OP19"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA620form Is Nothing OrElse _RCA620form.IsDisposed Then
                    _RCA620form = New frmEmployeeControlList_RCA620
                End If
                _RCA620form.ReportSelection = "rca620"
                Xfrm_MDI = _RCA620form
                _RCA620form.MyLinkNode = MyLinkNode
            Case "OP20"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA630form Is Nothing OrElse _RCA630form.IsDisposed Then
                    _RCA630form = New frmRCA630
                End If
                _RCA630form.ReportSelection = "rca630"
                Xfrm_MDI = _RCA630form
                _RCA630form.MyLinkNode = MyLinkNode
            Case "OP21"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA640form Is Nothing OrElse _RCA640form.IsDisposed Then
                    _RCA640form = New frmRCA640
                End If
                _RCA640form.ReportSelection = "rca640"
                Xfrm_MDI = _RCA640form
                _RCA640form.MyLinkNode = MyLinkNode
            Case "OP22"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA650form Is Nothing OrElse _RCA650form.IsDisposed Then
                    _RCA650form = New frmRCA650
                End If
                _RCA650form.ReportSelection = "rca650"
                Xfrm_MDI = _RCA650form
                _RCA650form.MyLinkNode = MyLinkNode
            Case "OP23"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA660form Is Nothing OrElse _RCA660form.IsDisposed Then
                    _RCA660form = New frmRCA660
                End If
                _RCA660form.ReportSelection = "rca660"
                Xfrm_MDI = _RCA660form
                _RCA660form.MyLinkNode = MyLinkNode
            Case "OP24"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA670form Is Nothing OrElse _RCA670form.IsDisposed Then
                    _RCA670form = New frmRCA670
                End If
                _RCA670form.ReportSelection = "rca670"
                Xfrm_MDI = _RCA670form
                _RCA670form.MyLinkNode = MyLinkNode


            ' OP25 comes after OP24 in this Select but uses the rca810 report. The order of Case
            ' labels has no effect, because each ID matches exactly one label.
            Case "OP25"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA810form Is Nothing OrElse _RCA810form.IsDisposed Then
                    _RCA810form = New frmRCA810
                End If
                _RCA810form.ReportSelection = "rca810"
                Xfrm_MDI = _RCA810form
                _RCA810form.MyLinkNode = MyLinkNode
            ' OP26 has no form and exits with the notice, so nothing after End Select runs.
            Case "OP26"
                MsgBox("This function is not implemented", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                Exit Sub

            ' OP27 and OP28 keep separate fields and forms for rca680 and rca681, so each report
            ' has its own instance.
            Case "OP27"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA680form Is Nothing OrElse _RCA680form.IsDisposed Then
                    _RCA680form = New frmRCA680
                End If
                _RCA680form.ReportSelection = "rca680"
                Xfrm_MDI = _RCA680form
                _RCA680form.MyLinkNode = MyLinkNode


            Case "OP28"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA681form Is Nothing OrElse _RCA681form.IsDisposed Then
                    _RCA681form = New frmRCA681
                End If
                _RCA681form.ReportSelection = "rca681"
                Xfrm_MDI = _RCA681form
                _RCA681form.MyLinkNode = MyLinkNode
            Case "OP29"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA730form Is Nothing OrElse _RCA730form.IsDisposed Then
                    _RCA730form = New frmRCA730
                End If
                _RCA730form.ReportSelection = "rca730"
                Xfrm_MDI = _RCA730form
                _RCA730form.MyLinkNode = MyLinkNode

            Case "OP30"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA710form Is Nothing OrElse _RCA710form.IsDisposed Then
                    _RCA710form = New frmRCA710
                End If
                _RCA710form.ReportSelection = "rca710"
                Xfrm_MDI = _RCA710form
                _RCA710form.MyLinkNode = MyLinkNode
            Case "OP31"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA740form Is Nothing OrElse _RCA740form.IsDisposed Then
                    _RCA740form = New frmRCA740
                End If
                _RCA740form.ReportSelection = "rca740"
                Xfrm_MDI = _RCA740form
                _RCA740form.MyLinkNode = MyLinkNode
            Case "OP32"
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA900form Is Nothing OrElse _RCA900form.IsDisposed Then
                    _RCA900form = New frmRCA900
                End If
                _RCA900form.ReportSelection = "rca900"
                Xfrm_MDI = _RCA900form
                _RCA900form.MyLinkNode = MyLinkNode
            ' OP33 and OP34 reuse the prelist/final form class with the interim-final launch
            ' types, each in its own cached field.
            Case "OP33" ' Interim/ Final pics STRS
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTIFSform Is Nothing OrElse _CARTIFSform.IsDisposed Then
                    _CARTIFSform = New frmPERSSTRSPreListandFinal
                End If
                _CARTIFSform.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.STRS_INTERIM_FINAL
                Xfrm_MDI = _CARTIFSform
                _CARTIFSform.MyLinkNode = MyLinkNode

            Case "OP34" 'Interim/ Final PICS PERS
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTIFPform Is Nothing OrElse _CARTIFPform.IsDisposed Then
                    _CARTIFPform = New frmPERSSTRSPreListandFinal
                End If
                _CARTIFPform.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.PERS_INTERIM_FINAL
                Xfrm_MDI = _CARTIFPform
                _CARTIFPform.MyLinkNode = MyLinkNode
            ' OP35 runs both employee checks, but unlike OP01 to OP03 its wait message leaves out
            ' the employee's name.
            Case "OP35" ' Employee contract 
                If SelectedEmployee.SSN = vbNullString Then
                    MsgBox("Please select an employee", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                    Exit Sub
                End If
                If Not IsDistrictAllowed(SelectedEmployee.District) Then
                    MsgBox("You are not allowed to view employees of district " & SelectedEmployee.District, _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
                           ApplicationFriendlyName & " Security")
                    Exit Sub
                End If
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA002form Is Nothing OrElse _RCA002form.IsDisposed Then
                    _RCA002form = New frmRCA002
                End If
                Xfrm_MDI = _RCA002form
                _RCA002form.MyLinkNode = MyLinkNode
            ' OP36 caches frmCARTAI in _CARTAIform, so choosing it again brings back the same
            ' window.
            Case "OP36" 'CART Analyst Inquiry
                If SelectedEmployee.SSN = vbNullString Then
                    MsgBox("Please select an employee", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                    Exit Sub
                End If
                If Not IsDistrictAllowed(SelectedEmployee.District) Then
                    MsgBox("You are not allowed to view employees of district " & SelectedEmployee.District, _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
                           ApplicationFriendlyName & " Security")
                    Exit Sub
                End If
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTAIform Is Nothing OrElse _CARTAIform.IsDisposed Then
                    _CARTAIform = New frmCARTAI
                End If
                Xfrm_MDI = _CARTAIform
                _CARTAIform.MyLinkNode = MyLinkNode
            ' OP37 caches nothing. Every selection builds a new frmCARTPI into the local variable,
            ' so repeated clicks open more windows.
            Case "OP37" 'CART PI Inquiry
                If SelectedEmployee.SSN = vbNullString Then
                    MsgBox("Please select an employee", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                           ApplicationFriendlyName)
                    Exit Sub
                End If
                If Not IsDistrictAllowed(SelectedEmployee.District) Then
                    MsgBox("You are not allowed to view employees of district " & SelectedEmployee.District, _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
                           ApplicationFriendlyName & " Security")
                    Exit Sub
                End If
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                frmCARTPI = New frmCARTPI
                Xfrm_MDI = frmCARTPI
                frmCARTPI.MyLinkNode = MyLinkNode

            ' OP38 and OP39 exit with a notice, just like the other form-less codes.
            Case "OP38" 'CART SQ Notify
                MsgBox("This function is not yet implemented", _
                        MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                       ApplicationFriendlyName)
                Exit Sub
            Case "OP39" 'CART Notify
                MsgBox("This function is not yet implemented", _
                        MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                       ApplicationFriendlyName)
                Exit Sub
            ' OP40 and OP41 use the cached-form pattern but set no ReportSelection. OP41's field
            ' is named like the report forms, yet it holds a frmXMLDownload.
            Case "OP40" ' Cart STRS Notify
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA340form Is Nothing OrElse _RCA340form.IsDisposed Then
                    _RCA340form = New frmRCA340
                End If
                Xfrm_MDI = _RCA340form
                _RCA340form.MyLinkNode = MyLinkNode
            Case "OP41" ' Preset XML Form
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _RCA341form Is Nothing OrElse _RCA341form.IsDisposed Then
                    _RCA341form = New frmXMLDownload
                End If
                Xfrm_MDI = _RCA341form
                _RCA341form.MyLinkNode = MyLinkNode
            ' OP43 keeps frmTransCtlAllSTRS in its own field, apart from the frmTransCtl instances
            ' used by OP08 and OP09.
            Case "OP43" ' cart pcs form new
                msg = "Loading " & Trim(_CurrNodeText) & "..."
                If _CARTPCSNEWform Is Nothing OrElse _CARTPCSNEWform.IsDisposed Then
                    _CARTPCSNEWform = New frmTransCtlAllSTRS
                End If
                Xfrm_MDI = _CARTPCSNEWform
                _CARTPCSNEWform.MyLinkNode = MyLinkNode

            ' Any ID not listed above, such as a misspelled or blank MasterFileID, ends here with
            ' the same notice.
            Case Else

                MsgBox("This function is not implemented", _
                       MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                       ApplicationFriendlyName)
                Exit Sub
        End Select
        ' Every case that reaches this point has set Xfrm_MDI and msg. The employee colour mode is
        ' copied to the shared EmployeeLoader before the form is shown.
        EmployeeLoader.EmpColorMode = _EmpColorMode
        ' The message is set first, so the dialog shows the text for this node. DoEvents then
        ' handles pending window messages before the dialog appears.
        frmWait.WaitMessage = msg
        Application.DoEvents()
        Try
            ' Errors from showing the wait dialog are ignored, so a problem with it does not stop
            ' the chosen form from opening.
            If Not frmWait.Visible Then frmWait.Show(Me)
        Catch ex As Exception
        End Try
        ' Only the exact value "W" gives Change mode. Any other flag, including an empty one,
        ' gives Inspect. The mode is set before the form is shown.
        If MyLinkNode.SecurityFlag = "W" Then
            _CurrDataFormMode = Program_Modes.Change
        Else
            _CurrDataFormMode = Program_Modes.Inspect
        End If
        Try
            ' The wait dialog is closed before the target form is shown, and any error from
            ' closing it is ignored.
            frmWait.Close()
        Catch ex As Exception
        End Try
        ' The tree is disabled while the chosen form is open. Nothing in this method turns it back
        ' on.
        treeMain.Enabled = False
        ' For a reused form that is already visible, Show does not create a second window, and
        ' Activate brings it to the front and gives it focus.
        Xfrm_MDI.Show()
        Xfrm_MDI.Activate()

    End Sub


End Class
