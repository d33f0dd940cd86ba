Partial Public Class frmMasterFileSelect
    Inherits System.Windows.Forms.Form

#Region "Form_Load, ..."

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Counter As Integer

        ' Status strips are created before anything else, so status messages raised during loading
        ' have somewhere to go.
        SetUpStatusStrips()
        SetupIcons()

        ' Each accepted spelling is listed separately. A type not listed here keeps the designer
        ' title.
        Select Case strMFType
            Case "EmpType", "emptype"
                Me.Text = "Employee type selection"
            Case "RepCode", "repcode"
                Me.Text = "Report code selection"
            Case "LeaveGrp", "leavegrp"
                Me.Text = "Leave group selection"
            Case "EthnicCode", "ethniccode"
                Me.Text = "Ethnic code selection"
            Case "BargainingUnit", "bargainingunit"
                Me.Text = "Bargaining unit selection"
            Case "TerminationReason", "terminationreason"
                Me.Text = "Termination reason selection"
            Case "PayCode", "paycode"
                Me.Text = "Pay code selection"
            Case "RetSys", "retsys"
                Me.Text = "Retirement system selection"
            Case "JobCat", "jobcat"
                Me.Text = "Job category selection"
            Case "WorkLoc", "workloc"
                Me.Text = "Work location selection"
            Case "PayLoc", "payloc"
                Me.Text = "Pay location selection"
            Case "ControlGrp", "controlgrp"
                Me.Text = "Control group selection"
            Case "BankTR", "banktr"
                Me.Text = "Bank transaction type selection"
            Case "JobCode", "jobcode"
                Me.Text = "Job code selection"
            Case "raceethnic"
                Me.Text = "Race ethnic selection"
            Case "race"
                Me.Text = "Race selection"
            Case "workcalendar"
                Me.Text = "Work calendar selection"
            Case "salaryschedule"
                Me.Text = "Salary schedule selection"
            Case "payschedule"
                Me.Text = "Pay schedule selection"
            Case "statdedprofile"
                Me.Text = "Stat-Ded profile selection"
            Case "dpo"
                Me.Text = "DPO selection"
            Case "payname"
                Me.Text = "Payname selection"
            Case "pay type", "pay type2"
                Me.Text = "Pay Type Selection"
            Case "pay code"
                Me.Text = "Pay Code Selection"
            Case "pay schedule", "pay schedule2"
                Me.Text = "Pay Schedule Selection"
            Case "Sta Ded", "Sta Ded2"
                Me.Text = "Sta Ded Selection"
            Case "field" 'Screen modified in 4.1 --hide filter label
                Me.Text = "Field Selection"
            Case "bargaining unit"  'Screen modified in 4.1 --hide filter label
                Me.Text = "Bargaining Unit Selection"
            Case "Emp Type"  'Screen modified in 4.1 -- changed to Emp Type
                Me.Text = "Employee Type Selection"
            Case "control group" 'Screen modified in 4.1 -- changed to Control Group
                Me.Text = "Control Group Selection"
            Case "pay location" 'Screen modified in 4.1 -- changed to Pay Location
                Me.Text = "Pay Location Selection"
            Case "ret system" 'Screen modified in 4.1 -- changed to Ret System
                Me.Text = "Ret System Selection"
            Case "comment type"
                Me.Text = "Comment Type Selection"
            Case "leave group" 'Screen modified in 4.1 -- changed to Leave Group
                Me.Text = "Leave Group Selection"
            Case "report code" 'Screen modified in 4.2 -- changed to Report Code
                Me.Text = "Report Code Selection"
            Case "package code" 'Screen modified in 4.4 -- changed to Package Code
                Me.Text = "Package Code Selection"
            Case "benefit status" 'Screen modified in 4.4 -- changed to Benefit Status
                Me.Text = "Benefit Status Selection"
            Case "plan code" 'Screen modified in 4.4 -- changed to Plan Code
                Me.Text = "Plan Code Selection"
            Case "level code", "package level code" 'Screen modified in 4.4 -- changed to Level Code
                Me.Text = "Level Code Selection"
            Case "plan range" 'Screen modified in 4.4 -- changed to Plan Range
                Me.Text = "Plan Range Selection"
            Case "dependent code" 'Screen modified in 4.4 -- changed to Dependent Code
                Me.Text = "Dependent Code Selection"
            Case "plan code from" 'Screen modified in 4.4 -- changed to Plan Code From
                Me.Text = "Plan Code From Selection"
            Case "plan code new" 'Screen modified in 4.4 -- changed to Plan Code New
                Me.Text = "Plan Code New Selection"
            Case "plan code add" 'Screen modified in 4.4 -- changed to Plan Code Add
                Me.Text = "Plan Code Add Selection"
            Case "paf actions", "pafcode"
                Me.Text = "PAF Action Code Selection"
            Case "job code"
                Me.Text = "Job Code Selection"
            Case "salary schedule"
                Me.Text = "Salary Schedule Selection"
            Case "pay line 1"
                Me.Text = "Pay Line 1 Selection"
            Case "pay line 2"
                Me.Text = "Pay Line 2 Selection"
            Case "pay line 3"
                Me.Text = "Pay Line 3 Selection"
            Case "selections"
                Me.Text = "Selections Selection"
            Case "contract type"
                Me.Text = "Contract Type Selection"
            Case "work calendar"
                Me.Text = "Work Calendar Selection"
            Case "sort"
                Me.Text = "Sort Sequence Selection"

            Case "pafcat"
                Me.Text = "PAF Category Selection"
        End Select

        ' Only slots 0 to 19 are reset, so both arrays must already hold at least 20 elements
        ' before Load, or this throws.
        For Counter = 0 To 19
            arrayEntryFound(Counter) = False
            ' A single space trims to empty, so a reset slot is skipped by every later check.
            arrayEntryValue(Counter) = " "
        Next

        ' A type not listed here fills no list, and the window opens empty.
        Select Case strMFType
            Case "EmpType", "emptype", "RepCode", "repcode", "LeaveGrp", "leavegrp", "EthnicCode", "ethniccode",
                  "BargainingUnit", "bargainingunit", "TerminationReason", "terminationreason", "PayCode", "paycode",
                  "RetSys", "retsys", "JobCat", "jobcat", "PayLoc", "payloc", "WorkLoc", "workloc", "ControlGrp", "controlgrp",
                  "BankTR", "banktr", "JobCode", "jobcode", "pafcode", "pafcat", "raceethnic", "workcalendar", "salaryschedule",
                  "payschedule", "statdedprofile", "dpo", "race", "payname"
                PopulateGenericDataTable()
            Case "pay type", "pay type2"
                PopulatePayType()
            Case "pay code"
                PopulatePayCode()
            Case "pay schedule", "pay schedule2"
                PopulatePaySched()
            Case "Sta Ded", "Sta Ded2"
                PopulateStaDed()
            ' "sort" shares the field list. Only its title differs.
            Case "field", "sort" 'Screen modified in 4.1 --hide filter label
                PopulateField()
            Case "bargaining unit"  'Screen modified in 4.1 --hide filter label
                PopulateBargainingUnit()
            Case "Emp Type"  'Screen modified in 4.1 -- changed to Emp Type
                PopulateGenericDataTable()
            Case "control group" 'Screen modified in 4.1 -- changed to Control Group
                PopulateCtrlGp()
            Case "pay location" 'Screen modified in 4.1 -- changed to Pay Location
                PopulatePayLocation()
            Case "ret system" 'Screen modified in 4.1 -- changed to Ret System
                PopulateRetSystem()
            Case "comment type"
                PopulateCommentTypes()
            Case "leave group" 'Screen modified in 4.1 -- changed to Leave Group
                PopulateLeaveGroup()
            Case "report code" 'Screen modified in 4.2 -- changed to Report Code
                PopulateReportCode()
            Case "package code" 'Screen modified in 4.4 -- changed to Package Code
                PopulatePackageCode()
            Case "benefit status" 'Screen modified in 4.4 -- changed to Benefit Status
                PopulateBenefitStatus()
            Case "plan code", "plan range", "plan code from", "plan code new", "plan code add"  'Screen modified in 4.4 -- changed to Plan Code
                PopulatePlanCode()
            Case "level code", "package level code" 'Screen modified in 4.4 -- changed to Level Code
                PopulateLevelCode()
            Case "dependent code" 'Screen modified in 4.4 -- changed to Dependent Code
                PopulateDependentCode()
            Case "deductions", "deduction range"
                PopulateVolDed()
            Case "paf actions"
                PopulatePAFActionCode()
            Case "job code"
                PopulateJobCode()
            Case "salary schedule"
                PopulateSalarySchedule()
            Case "pay line 1", "pay line 2", "pay line 3", "selections"
                PopulatePayLine()
            Case "contract type"
                PopulateContractType()
            Case "work calendar"
                PopulateWorkCalendar()
        End Select

        ' Shrinks the window when the second label is hidden, only in the Normal state. With
        ' qlstbx0.Left 10, qlstbx0.Width 200 and qlstBxFrom.Left 12, the width becomes 222. The
        ' right margin then equals qlstBxFrom's left offset.
        If qlblColHeading2.Visible = False AndAlso Me.WindowState = FormWindowState.Normal Then
            'Screen modified in 4.1 -- adjust screen width in case no 2nd list box and 2nd label 
            Me.Width = qlstbx0.Left + qlstbx0.Width + qlstBxFrom.Left
        End If
    End Sub

    Private Sub SetupIcons()
        ' A failure setting an icon is ignored, so loading goes on with the default images.
        Try
            With Me
                'Screen modified in 4.1 -- changed tooltip icons and tooltip text for icons
                modGlobal.SetupMenuAndButton(tlStrpMnItmReturn, tlStrpBttnReturn, "icoGO2LEFTRETURN_24", Nothing)
                modGlobal.SetupMenuAndButton(.tlStrpMnItmClose, .tlStrpBttnCancel, "icoCANCEL24", Nothing)
                modGlobal.SetupMenuAndButton(.tlStrpMnItmClear, .tlStrpBttnClear, "icoERASE24", Nothing)
                modGlobal.SetupMenuAndButton(.tlStrpMnItmSortByAlpha, .tlStrpBttnSortByAlpha, "icoORDERAS24", Nothing)
                modGlobal.SetupMenuAndButton(.tlStrpMnItmSortByDesc, .tlStrpBttnSortbyDesc, "icoFONTSML24", Nothing)
                modGlobal.SetupMenuAndButton(.tlStrpMnItmPrtScreen, .tlStrpBttnPrtScreen, "icoPRINTSCREEN24", Nothing)
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True,
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Standard,
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NONE)
    End Sub
    ''' <summary>
    ''' Displays application status message.
    ''' </summary>
    ''' <param name="message">String containing message to be displayed.</param>
    Protected Friend Sub DisplayStatus(ByVal message As String)
        ' Logging and the status message sit in separate Try blocks, so a logging failure still
        ' lets the message show.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try
        Try
            ' _SSManager is Nothing until SetUpStatusStrips runs. Messages sent before then are
            ' dropped.
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Populate, ..."

    Private Function PopulateGenericDataTable() As String
        Dim intCounter As Integer
        Dim strCodeString As String
        Dim arrayTemp() As String
        Dim dataRow As DataRow
        Dim rwtmp As DataRow
        Dim strtmp As String

        HidePlanCodes()

        ' strCallingForm must be set before Load, or ToLower throws. Only "useevents" raises
        ' SetupData. Any other caller relies on arrayEntryValue already being filled.
        Select Case strCallingForm.ToLower
            Case "useevents"
                ReDim arrayTemp(0)
                RaiseEvent SetupData(arrayTemp, _itemCount)

                SetValues(arrayTemp)

                ' _itemCount picks the list box layout. Values other than 1, 5, 6 and 10 leave
                ' every box shown.
                If _itemCount = 5 Then
                    HideListBoxes5()
                ElseIf _itemCount = 1 Then
                    HideListBoxes1()
                ElseIf _itemCount = 6 Then
                    HideListBoxes6()
                ElseIf _itemCount = 10 Then
                    HideListBoxes10()
                End If

        End Select

        With qlstBxFrom 'Screen modified in 4.1 --use 'Value'
            ' Sort column and display column both follow CurrSortMode, so the list order matches
            ' the text shown.
            CurrDataTable.DefaultView.Sort = CType(IIf(CurrSortMode = SortMode.ByCode, "Value ASC", "D ASC"), String)
            .DataSource = CurrDataTable
            .DisplayMember = CType(IIf(CurrSortMode = SortMode.ByCode, "Description_c", "Description_n"), String)
            .ValueMember = "Value"
        End With

        ' Sized to match arrayEntryValue so each built entry keeps the same index as the code it
        ' describes.
        ReDim arrayTemp(arrayEntryValue.Length - 1)
        For Each rwtmp In CurrDataTable.Rows
            With rwtmp
                ' CStr fails on a DBNull Value, so every row in CurrDataTable must have a Value.
                dataRow = rwtmp
                strtmp = CStr(dataRow("Value"))

                For intCounter = 0 To arrayEntryValue.Length - 1
                    ' Exit For stops at the first matching slot, so if a code appears twice in
                    ' arrayEntryValue, only the first copy is marked found and gets a description.
                    If Trim(arrayEntryValue(intCounter)) <> "" AndAlso arrayEntryValue(intCounter).ToString.Trim = strtmp.ToString.Trim Then
                        arrayEntryFound(intCounter) = True
                        ' The code is padded to two characters, so "A" with description "Teacher"
                        ' gives "A  - Teacher". A code of three or more characters is left as is.
                        arrayTemp(intCounter) = CStr(dataRow("Value")).PadRight(2, " "c) & " - " & CStr(dataRow("D"))
                        Exit For
                    End If
                Next intCounter
            End With
        Next

        For intCounter = 0 To arrayEntryValue.Length - 1
            If Trim(Format(arrayEntryValue(intCounter), "")) <> "" Then
                ' When only existing codes are allowed, a chosen code missing from CurrDataTable
                ' is dropped. Otherwise it is still added as a bare code.
                If Me.booUseOnlyExistingCodes And (Not arrayEntryFound(intCounter)) Then Continue For
                ' A built entry is at least five characters: the code padded to 2 plus " - ". A
                ' longer string means a description was joined on; exactly five (empty
                ' description) or an unfilled slot falls back to the bare code.
                If Format(arrayTemp(intCounter), "").Length > 5 Then
                    strCodeString = arrayTemp(intCounter)
                Else
                    'screen modified in 4.1 --pad number
                    strCodeString = arrayEntryValue(intCounter).ToString.PadRight(2, " "c)
                End If

                ' Chosen codes are added in arrayEntryValue order, not in table order.
                AddTo(strCodeString)
            End If
        Next intCounter

        ' Called once after every AddTo. The empty return value is the same on every path.
        FillTo()
        Return ""
    End Function

#End Region

End Class
