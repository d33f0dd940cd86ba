' Builds a master-file code picker that fills a "from" list of available codes and places
' preselected codes in the "to" list. The constructor lowercases the caller name and master-file
' type. Form_Load then sets the title from the type, resets the first twenty entry slots and
' dispatches to that type's populate routine. After that it sorts alphabetically and narrows the
' form. Each populate routine shown can raise SetupData to obtain preselected codes and fills
' qlstBxFrom from a shared dictionary while flagging which preselected slots it matched. It then
' walks the slots in order, calling AddTo for each kept code and FillTo once at the end.
#Region " Options, Imports"
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.EMPATT.DbOperations
Imports TELTANORSystem.Databases.PERPAY
#End Region

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

#Region " Class level variables"

    'XDSCB coordinates UI interaction with asyncronous calls to the databases
    'all database data queries should be done with XDSCB.
    Private WithEvents _XDSCB As New MyXDSCallBack()
#End Region

    ''' <summary>
    ''' The getter reshapes the stored value with GetFixedLengthString using length 10 and a space
    ''' pad, while the setter stores the value unchanged; Form_Load passes the raw _RetSysCodes
    ''' field, not this reshaped value, to PopulateRetAccount.
    ''' </summary>
    Public Property RetSysCodes() As String
        Get
            Return GetFixedLengthString(_RetSysCodes, 10, " "c, True)
        End Get
        Set(ByVal value As String)
            _RetSysCodes = value
        End Set
    End Property

#Region " Constructors - Destructors - Cleanup"
    ''' <summary>
    ''' Both strings are lowercased because every Select Case label in Form_Load and the "useevents"
    ''' check are lowercase, so "Pay Type" from a caller becomes "pay type" and still matches.
    ''' UseOnlyExistingCodes defaults to True, which makes populate routines drop preselected codes
    ''' that were not found in the master file.
    ''' </summary>
    Public Sub New(ByVal CallingForm As String, ByVal MFType As String, Optional ByVal UseOnlyExistingCodes As Boolean = True)
        InitializeComponent()
        booUseOnlyExistingCodes = UseOnlyExistingCodes
        strCallingForm = LCase(CallingForm)
        strMFType = LCase(MFType)
    End Sub

    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer

        SetUpStatusStrips()
        SetupIcons()

        ' Types with no case here, such as "deductions" and "deduction range", keep whatever title
        ' the form already has; "sort" gets its own title but is populated by the same routine as
        ' "field".
        Select Case strMFType
            Case "ret account"
                Me.Text = "Retirement Account Selection"
            Case "pay type", "pay type2"
                Me.Text = "Pay Type Selection"
            Case "pay code"
                Me.Text = "Pay Code Selection"
            Case "pay schedule", "pay schedule2"
                Me.Text = "Pay Schedule Selection"
            Case "sta ded", "sta ded2"
                Me.Text = "Sta Ded Selection"
            Case "field"
                Me.Text = "Field Selection"
            Case "bargaining unit"
                Me.Text = "Bargaining Unit Selection"
            Case "emp type"
                Me.Text = "Employee Type Selection"
            Case "control group"
                Me.Text = "Control Group Selection"
            Case "pay location"
                Me.Text = "Pay Location Selection"
            Case "ret system"
                Me.Text = "Ret System Selection"
            Case "comment type"
                Me.Text = "Comment Type Selection"
            Case "leave group"
                Me.Text = "Leave Group Selection"
            Case "report code"
                Me.Text = "Report Code Selection"
            Case "package code"
                Me.Text = "Package Code Selection"
            Case "benefit status"
                Me.Text = "Benefit Status Selection"
            Case "plan code"
                Me.Text = "Plan Code Selection"
            Case "level code", "package level code"
                Me.Text = "Level Code Selection"
            Case "plan range"
                Me.Text = "Plan Range Selection"
            Case "dependent code"
                Me.Text = "Dependent Code Selection"
            Case "plan code from"
                Me.Text = "Plan Code From Selection"
            Case "plan code new"
                Me.Text = "Plan Code New Selection"
            Case "plan code add"
                Me.Text = "Plan Code Add Selection"
            Case "paf actions"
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
            Case "field mnemonics"
                Me.Text = "Field Mnemonics"
            Case "columns"
                Me.Text = "Columns"
        End Select

        ' Slots 0 to 19 are reset to a single space, which the populate routines trim to blank and
        ' skip, so only codes supplied afterwards through SetValues are treated as preselected.
        For x = 0 To 19
            arrayEntryFound(x) = False
            arrayEntryValue(x) = " "
        Next

        ' Several aliases share one routine, for example all five plan-code variants use
        ' PopulatePlanCode; an unmatched type populates nothing, yet SortByAlpha below still runs.
        Select Case strMFType
            Case "ret account"
                PopulateRetAccount(_RetSysCodes)

            Case "pay type", "pay type2"
                PopulatePayType()

            Case "pay code"
                PopulatePayCode()

            Case "pay schedule", "pay schedule2"
                PopulatePaySched()

            Case "sta ded", "sta ded2"
                PopulateStaDed()

            Case "field", "sort"
                PopulateField()

            Case "bargaining unit"
                PopulateBargainingUnit()

            Case "emp type"
                PopulateEmpType()

            Case "control group"
                PopulateCtrlGp()

            Case "pay location"
                PopulatePayLocation()

            Case "ret system"
                PopulateRetSystem()

            Case "comment type"
                PopulateCommentTypes()

            Case "leave group"
                PopulateLeaveGroup()

            Case "report code"
                PopulateReportCode()

            Case "package code"
                PopulatePackageCode()

            Case "benefit status"
                PopulateBenefitStatus()

            Case "plan code", "plan range", "plan code from", "plan code new", "plan code add"
                PopulatePlanCode()

            Case "level code", "package level code"
                PopulateLevelCode()

            Case "dependent code"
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

            Case "field mnemonics"
                PopulateFieldMnemonics()

            Case "columns"
                PopulateColumns()

        End Select

        ' Sorting runs after every populate branch, so the insertion order used by the populate
        ' routines is not what the user finally sees.
        SortByAlpha()

        'Make adjustment to width
        If Not Me.qlblColHeading2.Visible AndAlso Me.WindowState = FormWindowState.Normal Then
            ' The width is cut to the right edge of qlstbx0 plus the left margin of qlstBxFrom
            ' plus 8 pixels, and only in the Normal window state, so a maximized or minimized
            ' window is left alone.
            Me.Width = qlstbx0.Left + qlstbx0.Width + qlstBxFrom.Left + 8
        End If


    End Sub

    Private Sub SetupIcons()
        ' All six calls share one Try, so an exception from one skips the calls after it, and the
        ' exception is discarded without stopping the load.
        Try
            With Me
                SetupMenuAndButton(Me.tlStrpMnItmReturn, Me.tlStrpBttnReturn, "icoGO2LEFTRETURN_24")
                SetupMenuAndButton(.tlStrpMnItmClose, .tlStrpBttnCancel, "icoCANCEL24")
                SetupMenuAndButton(.tlStrpMnItmClear, .tlStrpBttnClear, "icoERASE24")
                SetupMenuAndButton(.tlStrpMnItmSortByAlpha, .tlStrpBttnSortByAlpha, "icoORDERAS24")
                SetupMenuAndButton(.tlStrpMnItmSortByDesc, .tlStrpBttnSortbyDesc, "icoFONTSML24")
                SetupMenuAndButton(.tlStrpMnItmPrtScreen, .tlStrpBttnPrtScreen, "icoPRINTSCREEN24")
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SetUpStatusStrips()
        ' DisplayStatus relies on _SSManager created here; before this runs, status messages are
        ' only logged.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.IsGroupBox, DATA_FORM_MODE.ReadAll)
    End Sub
    Protected Friend Overloads Sub DisplayStatus(ByVal message As String)
        ' Logging and the status-strip update sit in separate Try blocks, so a logging failure
        ' still lets the message reach the strip, and a missing _SSManager ends the call quietly.
        Try
            If STATUSLogging Then Call AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Populate Procedure for each member of _isystemType"

    ''' <summary>
    ''' When called with "useevents", the handler of SetupData fills a one-element array and
    ''' _itemCount, and 5 or 10 picks how many list boxes stay visible. SetValues must run before
    ''' the matching loop because that loop reads arrayEntryValue. The function always returns an
    ''' empty string.
    ''' </summary>
    Private Function PopulatePayCode() As String
        Dim x, y As Integer
        Dim aryCodes() As String
        Dim strCode As String
        Dim PayCodeArray() As String
        Dim PayCodesDictEntry As KeyValuePair(Of String, IMasterfileRetriever)
        Dim PayCode As M_PAY_CODE

        HidePlanCodes()

        If strCallingForm.ToLower = "useevents" Then
            ReDim aryCodes(0)
            RaiseEvent SetupData(aryCodes, _itemCount)
            SetValues(aryCodes)

            If _itemCount = 5 Then
                HideListBoxes5()
            ElseIf _itemCount = 10 Then
                HideListBoxes10()
            End If
        End If

        ' PayCodeArray is kept parallel to arrayEntryValue, so index y holds the display text for
        ' the slot that matched, letting the second pass keep the caller's slot order.
        ReDim PayCodeArray(arrayEntryValue.Length - 1)
        For Each PayCodesDictEntry In _PayCodesDictionary
            PayCode = DirectCast(PayCodesDictEntry.Value, M_PAY_CODE)
            strCode = PayCode.No
            ' Each line is the code padded to two characters followed by " - " and the name; code
            ' "7" with name "REGULAR" becomes "7  - REGULAR".
            qlstBxFrom.Items.Add(strCode.ToString.PadRight(2, " "c) & " - " & DirectCast(PayCodesDictEntry.Value, M_PAY_CODE).Name)
            For y = 0 To (arrayEntryValue.Length - 1)
                ' Blank slots never match, and Exit For stops at the first matching slot, so a
                ' code entered in two slots marks only the earlier one as found.
                If Trim(arrayEntryValue(y)) <> "" AndAlso arrayEntryValue(y).ToString.Trim = strCode.ToString.Trim Then
                    arrayEntryFound(y) = True
                    PayCodeArray(y) = strCode.ToString.PadRight(2, " "c) & " - " & DirectCast(PayCodesDictEntry.Value, M_PAY_CODE).Name
                    Exit For
                End If
            Next
        Next

        For x = 0 To (arrayEntryValue.Length - 1)
            If Trim(Format(arrayEntryValue(x), "")) = "" Then
                Continue For
            End If
            ' With booUseOnlyExistingCodes set, a slot holding a code absent from
            ' _PayCodesDictionary is dropped instead of being shown as a bare code.
            If booUseOnlyExistingCodes = True And arrayEntryFound(x) = False Then
                Continue For
            End If
            ' Format of an unset element yields an empty string, so unmatched slots fall to the
            ' raw code; a match with an empty name gives "7  - ", which is exactly five characters
            ' and also falls back to the padded raw code "7 ".
            If Format(PayCodeArray(x), "").Length > 5 Then
                strCode = PayCodeArray(x)
            Else
                strCode = arrayEntryValue(x).ToString.PadRight(2)
            End If

            AddTo(strCode)
        Next

        ' FillTo is called once, after all AddTo calls, to apply the collected entries.
        FillTo()

        Return ""

    End Function

    ''' <summary>
    ''' The comment types are fetched from the server with "000" only when the cached dictionary is
    ''' empty, and the status text on the main form is set during the call and cleared afterwards.
    ''' If the call returns Nothing, the routine exits before either list is filled.
    ''' </summary>
    Private Sub PopulateCommentTypes()

        Dim x, y, count As Integer
        Dim aryComTypes() As GlobalServerCalls.CommentType
        Dim aryCodes() As String
        Dim strCode As String

        HidePlanCodes()

        If _CommentTypesDictionary Is Nothing OrElse _CommentTypesDictionary.Count = 0 Then
            _mainForm.DisplayStatus("Getting Comment Types")
            aryComTypes = GlobalServerCalls.GetCommentTypes(_MySocketProxy, "000")
            _mainForm.DisplayStatus("")
            If aryComTypes Is Nothing Then Exit Sub
            For y = 0 To aryComTypes.Length - 1
                _CommentTypesDictionary.Add(aryComTypes(y).Code, aryComTypes(y))
            Next
        End If

        ' Unlike pay codes, this branch always switches to the ten-box layout, whatever _itemCount
        ' the handler reports.
        If strCallingForm.ToLower = "useevents" Then
            ReDim aryCodes(0)
            RaiseEvent SetupData(aryCodes, _itemCount)
            SetValues(aryCodes)
            HideListBoxes10()
        End If

        For Each ComTypeDictEntry As KeyValuePair(Of String, GlobalServerCalls.CommentType) In _CommentTypesDictionary
            strCode = ComTypeDictEntry.Value.Code

            ' Entries with blank codes are left out of the from list and can never mark a slot as
            ' found.
            If Trim(Format(strCode, "")) = "" Then Continue For

            qlstBxFrom.Items.Add(strCode.ToString.PadRight(2, " "c) & " - " & ComTypeDictEntry.Value.Code)
            For y = 0 To (arrayEntryValue.Length - 1)
                If Trim(arrayEntryValue(y)) <> "" AndAlso arrayEntryValue(y).ToString.Trim = strCode.ToString.Trim Then
                    arrayEntryFound(y) = True
                    Exit For
                End If
            Next
        Next

        For x = 0 To (arrayEntryValue.Length - 1)
            If Trim(Format(arrayEntryValue(x), "")) = "" Then
                Continue For
            End If
            If booUseOnlyExistingCodes = True And arrayEntryFound(x) = False Then
                Continue For
            End If

            ' Kept slots are added as the padded raw code only, with no description attached,
            ' whether or not they matched.
            strCode = arrayEntryValue(x).ToString.PadRight(2)
            AddTo(strCode)
        Next

        FillTo()

    End Sub

    ''' <summary>
    ''' Codes are matched as integers rather than as text, so a preselected "03" matches MrsCode 3.
    ''' The SetupData array has five elements, and the layout is reduced to five list boxes.
    ''' </summary>
    Private Sub PopulateRetSystem()
        Dim x, y, Q As Integer
        Dim aryCodes() As String
        Dim strCode As String
        Dim RetSystemArray() As String
        Dim RetSysDictEntry As KeyValuePair(Of String, IMasterfileRetriever)
        Dim RetSystem As M_RET_SYSTEM

        HidePlanCodes()

        If strCallingForm.ToLower = "useevents" Then
            ReDim aryCodes(4)
            RaiseEvent SetupData(aryCodes, _itemCount)
            SetValues(aryCodes)
            HideListBoxes5()
        End If

        ReDim RetSystemArray(arrayEntryValue.Length - 1)

        For Each RetSysDictEntry In _RetirementSystemDictionary
            RetSystem = DirectCast(RetSysDictEntry.Value, M_RET_SYSTEM)
            strCode = RetSystem.MrsCode.ToString
            ' TryParse leaves Q at 0 when the code is not numeric, and the x > 0 guard below then
            ' stops that entry from matching any slot.
            Integer.TryParse(strCode, Q)

            qlstBxFrom.Items.Add(strCode.ToString.PadRight(2, " "c) & " - " & DirectCast(RetSysDictEntry.Value, M_RET_SYSTEM).MrsName)

            For y = 0 To (arrayEntryValue.Length - 1)
                ' x is overwritten by every TryParse, including with 0 on failure, so a value from
                ' an earlier slot never carries over; blank or non-numeric slots therefore never
                ' match.
                Integer.TryParse(arrayEntryValue(y), x)
                If x > 0 AndAlso x = Q Then
                    arrayEntryFound(y) = True
                    RetSystemArray(y) = strCode.ToString.PadRight(2, " "c) & " - " & DirectCast(RetSysDictEntry.Value, M_RET_SYSTEM).MrsName
                    Exit For
                End If
            Next
        Next

        For x = 0 To (arrayEntryValue.Length - 1)
            If Trim(Format(arrayEntryValue(x), "")) = "" Then
                Continue For
            End If
            If booUseOnlyExistingCodes = True And arrayEntryFound(x) = False Then
                Continue For
            End If
            ' This is the same length test as for pay codes: a matched slot shows "code - name",
            ' and an unmatched slot kept because booUseOnlyExistingCodes is False shows its raw
            ' padded code.
            If Format(RetSystemArray(x), "").Length > 5 Then
                strCode = RetSystemArray(x)
            Else
                strCode = arrayEntryValue(x).ToString.PadRight(2)
            End If

            AddTo(strCode)
        Next

        FillTo()

    End Sub

#End Region

End Class
