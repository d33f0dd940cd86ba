' Provides the form for viewing and changing the retirement-master name of the employee selected
' on the main form. On load it builds menus, toolbar, grid, gender list and status strips, fills
' the header from that employee, and asks RetMaster for the records asynchronously.
' RetMasterDataRcvd then fills the active-name boxes from the "A" record and the previous-names
' grid from "I" records. Saving copies the name boxes into _XferRecord, checks it against the
' cached raw records and sends it with RetMaster.Update. FinishedUpdating then closes the form or
' clears and reloads it. Mode, limited by the link node's security flag, decides whether the name
' fields and save commands are usable, and the shared _PinkON flag tracks required-field
' highlighting.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.LegacyRoutines
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines


Partial Friend Class frmRetMaster

    ''' <summary>
    ''' Handlers are attached with AddHandler for each request and removed when the notification
    ''' arrives, so each request produces one callback.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster
    Private _SSNClass As New SSNClass
    ''' <summary>
    ''' Backing field for Mode; assign through Mode so the security downgrade and the control states
    ''' are applied.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    ''' <summary>
    ''' Set by the CurrentEmployee setter to the SSN followed by the mode name; the ID getter
    ''' recomputes that value instead of reading this field.
    ''' </summary>
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As Color
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _CloseCaller As Object
    ''' <summary>
    ''' Set to True only when the user declines to close a dirty form in FormClosing.
    ''' </summary>
    Private _CloseCancelled As Boolean
    Private _IsSaved As Boolean
    ''' <summary>
    ''' Set by Save and Close before the update is sent, and read later by FinishedUpdating to
    ''' choose between closing and reloading; every failure path resets it.
    ''' </summary>
    Private _SaveClose As Boolean
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Outgoing record, refilled by PopXferRecord on each save and passed to RetMaster.Update.
    ''' </summary>
    Private _XferRecord As D_RET_MASTER
    ''' <summary>
    ''' Raw fixed-layout strings from the last fetch; ValidateData reads fields from them by
    ''' character position.
    ''' </summary>
    Private _RetMasterRecs As Collection
    ''' <summary>
    ''' Shared, so one value serves every instance of this form; it is changed by the highlighter
    ''' event, by Ctrl+H and when the form is shown.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Caption and close-prompt text used when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "Retirement Master (CARTRM)"

    ''' <summary>
    ''' Runs once for the type; the handler is Shared, so the subscription keeps no reference to any
    ''' form instance.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, because Load assigns Mode and the Mode setter reads
    ''' SecurityFlag from this node.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub


    Private Sub DataForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    ''' <summary>
    ''' Prompts only when IsDirty is set. The form is brought forward first so the confirmation
    ''' clearly belongs to this window, and declining cancels the close.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        _CloseCancelled = False
        If IsDirty Then
            BringToFront()
            Focus()
            If Not ConfirmClose(Description()) Then
                e.Cancel = True
                _CloseCancelled = True
                Return
            End If
        End If

    End Sub

    ''' <summary>
    ''' The order matters: SetupGender must fill the combo before LoadEmpFields selects an index,
    ''' and SetUpStatusStrips must create "EmployeePanel" before the name is written there.
    ''' CurrentEmployee must be set before LoadEmpFields and GetData read it, and Mode comes last so
    ''' DisplayMode finds the status strip.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SetupMenuIcons()
        SetupToolbar()
        SetupGrid()
        SetupGender()
        SetUpStatusStrips()

        ''need CurrentEmployee from the main form
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        ''at this point display employeename - and needed data from 
        ''CurrentEmployee and Masterfiles.


        LoadEmpFields()
        GetData()
        ''then set default form mode
        Mode = TELTANOREnumerations.DATA_FORM_MODE.doModify

    End Sub

    ''' <summary>
    ''' Reapplies the caption on every paint; errors are swallowed so painting itself is never
    ''' interrupted.
    ''' </summary>
    Private Sub frmRetMaster_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Required fields are registered here and not in Load because Control.Visible reads False
    ''' while the form is still hidden, and GetRequiredFields skips invisible controls.
    ''' </summary>
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Activate()
        GetMyRequiredFields()
    End Sub

    ''' <summary>
    ''' Columns 0 to 5 receive last name, first name, middle initial, audit date, audit time and
    ''' audit id in RetMasterDataRcvd; the grid must provide at least six columns.
    ''' </summary>
    Private Sub SetupGrid()
        With qgPrevNames

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 40
            .Columns(3).Width = 75
            .Columns(4).Width = 75
            .Columns(5).Width = 60

        End With
    End Sub
    ''' <summary>
    ''' The header text is the displayed name, five spaces, then the two trimmed parts returned by
    ''' GetSSN_ExtRef joined by one space.
    ''' </summary>
    Private Sub LoadEmpFields()

        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        ' Both slots start as empty strings so each has a defined value before GetSSN_ExtRef
        ' writes into the array.
        Dim sTemp(1) As String
        Dim sMessageString As New Text.StringBuilder


        sMessageString.Append(Employee.getDisplayedName(_CurrentEmployee))
        sMessageString.Append(Space(5))

        sTemp(0) = ""
        sTemp(1) = ""

        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, sTemp)

        sMessageString.Append(Trim(sTemp(0)))
        sMessageString.Append(Space(1))
        sMessageString.Append(Trim(sTemp(1)))

        DisplayEmployeeName(sMessageString.ToString)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' The indexes match the order in SetupGender (0 blank, 1 Female, 2 Male); any other gender
        ' value leaves the selection unchanged.
        Select Case _CurrentEmployee.Gender
            Case GENDERINFO.Female
                qcboGender.SelectedIndex = 1
            Case GENDERINFO.Male
                qcboGender.SelectedIndex = 2
            Case GENDERINFO.NoDisplay
                qcboGender.SelectedIndex = 0
        End Select

    End Sub
    ''' <summary>
    ''' The insertion order fixes the indexes that LoadEmpFields selects, so reordering these items
    ''' breaks the gender mapping.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()

        Dim li As New TELTANORListItem(" ", GENDERINFO.NoDisplay)
        qcboGender.Items.Add(li)
        li = New TELTANORListItem("Female", GENDERINFO.Female)
        qcboGender.Items.Add(li)
        li = New TELTANORListItem("Male", GENDERINFO.Male)
        qcboGender.Items.Add(li)

    End Sub

    ''' <summary>
    ''' Builds the status-strip manager, then rebuilds the upper strip so the new employee label
    ''' sits leftmost, followed by the message, progress and mode panels. The styling after the Try
    ''' block still runs if the rebuild throws.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        Dim mainPanel As ToolStripItem
        Dim pnlMessage As ToolStripItem
        Dim pnlprogressBar As ToolStripItem
        Dim pnlDataAccessMODEpanel As ToolStripItem

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, _
                                     TELTANOREnumerations.TELTANORStatusStripMode.qxaVersionNumberOnly, DATA_FORM_MODE.doModify)

        With _SSManager

            Try

                pnlMessage = .MessagePanel
                pnlprogressBar = .ProgressbarPanel
                pnlDataAccessMODEpanel = .DataAccessModePanel

                mainPanel = .UpperStatusStrip.Items.Add("")

                Dim tspst As ToolStripStatusLabel
                ' TryCast yields Nothing if the new item is not a status label; the next line then
                ' throws into the Catch, and the strip keeps whatever it held at that point.
                tspst = TryCast(mainPanel, ToolStripStatusLabel)

                tspst.BorderSides = ToolStripStatusLabelBorderSides.All
                tspst.BorderStyle = Windows.Forms.Border3DStyle.SunkenInner
                mainPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
                ' DisplayEmployeeName finds the panel by this name, so the two must match.
                mainPanel.Name = "EmployeePanel"
                mainPanel.AutoSize = True
                mainPanel.Font = New Drawing.Font("Tahoma", 8.25, FontStyle.Bold)
                mainPanel.Text = "Employee Name"

                ' Clear also removes the label just added, which is why it is added again at the
                ' front.
                .UpperStatusStrip.Items.Clear()
                .UpperStatusStrip.Items.Add(mainPanel)

                .UpperStatusStrip.Items.Add(pnlMessage)
                .UpperStatusStrip.Items.Add(pnlprogressBar)
                .UpperStatusStrip.Items.Add(pnlDataAccessMODEpanel)

            Catch ex As Exception
            End Try

            ' Initial text only; DisplayMode overwrites it whenever Mode is set.
            .DataAccessModePanel.Text = "Change"

            tspProgress = .ProgressbarPanel
            With tspProgress
                .Visible = False
                .ForeColor = Color.LightCoral
                .Minimum = 0
                .Maximum = 100
                .Step = 1
                .Value = 0
                .MarqueeAnimationSpeed = 250
                .Style = ProgressBarStyle.Marquee
            End With

            .LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
            .UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

        End With

    End Sub


    ''' <summary>
    ''' Setting the employee also rebuilds _MyID from the SSN and the Mode current at that moment,
    ''' which during Load is still the enum's default value.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            _MyID = value.SSN & Mode.ToString
        End Set
    End Property

    ''' <summary>
    ''' Any mode other than input becomes input unless the link node's SecurityFlag is "W". Example:
    ''' with a flag of "R", assigning doModify stores doInputMode, which disables the save commands
    ''' and locks the name fields. Both the status panel and the control states are refreshed after
    ''' every assignment.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get

        Set(ByVal value As DATA_FORM_MODE)

            If value <> DATA_FORM_MODE.doInputMode Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    value = DATA_FORM_MODE.doInputMode
                End If
            End If

            _MyMode = value
            DisplayMode()
            SetFormMode()

        End Set
    End Property


    ''' <summary>
    ''' Built fresh from CurrentEmployee.SSN and Mode on each read; any exception yields Nothing.
    ''' </summary>
    Public Property ID() As String
        Get
            Try
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get

        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

    
    ''' <summary>
    ''' The menu item passes its sender through CloseForm, while the toolbar button closes directly;
    ''' both paths pass through the dirty check in FormClosing.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)

    End Sub


    Private Sub tsbClose_Click(sender As Object, e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintForm_Click(sender As Object, e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(sender As Object, e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button; the result is not needed because feedback
    ''' goes to the status strip.
    ''' </summary>
    Private Sub tsmSave_Click(sender As Object, e As System.EventArgs) Handles tsmSave.Click, tsbSave.Click
        SaveData(Nothing)
    End Sub


    ''' <summary>
    ''' The flag is raised before SaveData because the update result arrives later in
    ''' FinishedUpdating. A False result means no request was sent and no callback will follow, so
    ''' the flag is cleared here.
    ''' </summary>
    Private Sub tsmSaveClose_Click(sender As Object, e As System.EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        _SaveClose = True
        If Not SaveData(Nothing) Then
            _SaveClose = False
        End If
    End Sub

    ''' <summary>
    ''' When the setting is on, hovering over these buttons or menus activates this form so the
    ''' first click acts on it.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(sender As Object, e As System.EventArgs) Handles tsbSave.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsbPrintForm.MouseEnter, tsmFile.MouseEnter, tsmOptions.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Activate()
        End If

    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Returns two display strings for the employee identifier, chosen by the "GUIEMPID" security
    ''' setting, with "EMPMASK" as the fallback. Slot 1 is filled only by options "1" and "2". Any
    ''' exception, such as a non-numeric ExtRef in CInt, makes the function return Nothing rather
    ''' than an array.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(ByVal e As Employee.EMP_DATA) _
                        As String()
        Dim sLocalArray(1) As String
        Try
            Dim sSecString As String = EntryPoint._SecuritySettings("GUIEMPID")
            If Not String.IsNullOrEmpty(Trim(sSecString)) Then
                ' Ten leading spaces mean no masking, so the formatted real SSN is returned
                ' immediately.
                If Mid(sSecString, 1, 10) = Space(10) Then
                    'this means no special treatment is needed
                    'just display the real SSN
                    sLocalArray(0) = FormatSSN(e.SSN)
                    Return sLocalArray
                End If
                ' The first character picks the option; characters 2 to 10 form the mask used by
                ' "S", "E", "1" and "2".
                Dim sOption As String = sSecString(0)

                Select Case sOption
                    ' An ExtRef that converts to zero counts as missing, and the SSN is then fully
                    ' starred.
                    Case "#"
                        If CInt(e.ExtRef) <> 0 Then
                            sLocalArray(0) = e.ExtRef
                        Else
                            sLocalArray(0) = FormatSSN(New String("*"c, 9))
                        End If

                    Case "*"
                        sLocalArray(0) = FormatSSN(New String("*"c, 9))

                    ' Keeps SSN characters 6 to 9; for example "123456789" becomes "***-**-6789".
                    Case "%"
                        sLocalArray(0) = "***-**-" & Mid(e.SSN, 6, 4)

                    ' Each "@" in the mask copies the SSN character at the same position, and
                    ' every other mask character is copied literally. Example: mask "*****@@@@"
                    ' with SSN "123456789" gives "*****6789" before FormatSSN.
                    Case "S"
                        Dim sMask As String = Mid$(sSecString, 2, 9)
                        Dim sData As New Text.StringBuilder
                        Dim i As Integer
                        For i = 1 To sMask.Length
                            If Mid(sMask, i, 1) = "@" Then
                                sData.Append(e.SSN(i - 1))
                            Else
                                sData.Append(sMask(i - 1))
                            End If

                        Next i

                        sLocalArray(0) = FormatSSN(sData.ToString)

                    ' Shows the ExtRef when it is nonzero, otherwise the masked SSN built as in
                    ' "S".
                    Case "E"
                        If CInt(e.ExtRef) <> 0 Then
                            sLocalArray(0) = e.ExtRef
                        Else
                            Dim sMask As String = Mid$(sSecString, 2, 9)
                            Dim sData As New Text.StringBuilder
                            Dim i As Integer
                            For i = 1 To sMask.Length
                                If Mid(sMask, i, 1) = "@" Then
                                    sData.Append(e.SSN(i - 1))
                                Else
                                    sData.Append(sMask(i - 1))
                                End If

                            Next i

                            sLocalArray(0) = FormatSSN(sData.ToString)
                        End If

                    ' Slot 0 holds the masked SSN and slot 1 the ExtRef or "No ExtRef"; option "2"
                    ' uses the same values in the reverse order.
                    Case "1"
                        Dim sMask As String = Mid$(sSecString, 2, 9)
                        Dim sData As New Text.StringBuilder
                        Dim i As Integer
                        For i = 1 To sMask.Length
                            If Mid(sMask, i, 1) = "@" Then
                                sData.Append(e.SSN(i - 1))
                            Else
                                sData.Append(sMask(i - 1))
                            End If

                        Next i

                        sLocalArray(0) = FormatSSN(sData.ToString)
                        If CInt(e.ExtRef) <> 0 Then
                            sLocalArray(1) = e.ExtRef
                        Else
                            sLocalArray(1) = "No ExtRef"
                        End If

                    Case "2"
                        If CInt(e.ExtRef) <> 0 Then
                            sLocalArray(0) = e.ExtRef
                        Else
                            sLocalArray(0) = "No ExtRef"
                        End If

                        Dim sMask As String = Mid$(sSecString, 2, 9)
                        Dim sData As New Text.StringBuilder
                        Dim i As Integer
                        For i = 1 To sMask.Length
                            If Mid(sMask, i, 1) = "@" Then
                                sData.Append(e.SSN(i - 1))
                            Else
                                sData.Append(sMask(i - 1))
                            End If

                        Next i

                        sLocalArray(1) = FormatSSN(sData.ToString)

                    ' Unrecognised option characters fall back to a fully starred SSN.
                    Case Else
                        sLocalArray(0) = FormatSSN(New String("*"c, 9))

                End Select

            Else ''secstring trimmed empty
                ' Reached when GUIEMPID is blank. The whole EMPMASK value is compared, so only the
                ' exact single characters "#", "*" and "%" select a rule, and an empty value shows
                ' the real SSN.
                sSecString = EntryPoint._SecuritySettings("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(sSecString)) Then
                    Select Case sSecString
                        Case "#"
                            If CInt(e.ExtRef) <> 0 Then
                                sLocalArray(0) = e.ExtRef
                            Else
                                sLocalArray(0) = FormatSSN(New String("*"c, 9))
                            End If

                        Case "*"
                            sLocalArray(0) = FormatSSN(New String("*"c, 9))

                        Case "%"
                            sLocalArray(0) = "***-**-" & Mid(e.SSN, 6, 4)

                        Case Else
                            sLocalArray(0) = FormatSSN(New String("*"c, 9))

                    End Select

                Else
                    sLocalArray(0) = FormatSSN(e.SSN)
                End If
            End If

        Catch ex As Exception
            sLocalArray = Nothing
        End Try
        Return sLocalArray

    End Function
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub



    ''' <summary>
    ''' Uses the same icons as the matching toolbar buttons in SetupToolbar.
    ''' </summary>
    Private Sub SetupMenuIcons()
        With Me
            .tsmSave.ToolTipText = "Save"
            .tsmSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
            .tsmSaveClose.ToolTipText = "Save and Close"
            .tsmSaveClose.Image = GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
            .tsmPrint.ToolTipText = "Print this Form"
            .tsmPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
            .tsmClose.ToolTipText = "Close this Form"
            .tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        End With
       
    End Sub
    Private Sub SetupToolbar()
        With Me
            .tsbSave.ToolTipText = "Save [F9]"
            .tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
            .tsbClose.ToolTipText = "Close [F12]"
            .tsbClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
            .tsbSaveClose.Image = GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
            .tsbPrintForm.ToolTipText = "Print this Form [F11]"
            .tsbPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        End With
       
    End Sub
    ''' <summary>
    ''' Builds "Last, First" from trimmed parts, followed by a space and the trimmed middle initial.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim s As New Text.StringBuilder
        s.Append(Trim(emp.LastName))
        s.Append(",")
        s.Append(Space(1))
        s.Append(Trim(emp.FirstName))

        If Trim(emp.MiddleInitial) IsNot Nothing Then
            s.Append(Space(1))
            s.Append(Trim(emp.MiddleInitial))
        End If

        Return s.ToString
    End Function


    ''' <summary>
    ''' Requires a last name, then compares the outgoing name with the first cached record that has
    ''' "A" at position 33. If every name part matches, the save is refused as "No changes to save";
    ''' if any part differs, the check passes. Errors during the scan are ignored and the data is
    ''' accepted.
    ''' </summary>
    Public Function ValidateData(ByVal data As Object) As Boolean
        DisplayStatus("Validating ...")

        ' Reads _XferRecord, so PopXferRecord must run first, as SaveData does.
        If _XferRecord.DrmLastName = "" Then
            DisplayStatus("Last name is required")
            qtxtActLName.Focus()
            qtxtActLName.SelectAll()
            Return False
        End If

        Try
            If _RetMasterRecs IsNot Nothing AndAlso _RetMasterRecs.Count > 0 Then
                For Each S As String In _RetMasterRecs
                    ' Mid is 1-based: last name is at characters 13–22, first name at 23–30,
                    ' middle initial at 31–32 and status at 33.
                    If Mid(S, 33, 1) = "A" Then
                        Dim sLastname As String
                        Dim sFirstName As String
                        Dim sMidInit As String
                        sLastname = Trim(Mid(S, 13, 10))
                        sFirstName = Trim(Mid(S, 23, 8))
                        sMidInit = Trim(Mid(S, 31, 2))
                        If sLastname <> Trim(_XferRecord.DrmLastName) OrElse _
                            sFirstName <> Trim(_XferRecord.DrmFirstName) OrElse _
                            sMidInit <> Trim(_XferRecord.DrmMidInit) Then
                            ' Either branch leaves the loop, so only the first active record is
                            ' ever compared.
                            Exit For
                        Else
                            DisplayStatus("No changes to save")
                            Return False

                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        DisplayStatus("")
        Return True
    End Function
    ''' <summary>
    ''' True means the update request was sent, not that it succeeded; the outcome arrives later
    ''' through FinishedUpdating.
    ''' </summary>
    Public Function SaveData(ByVal data As Object) As Boolean
        Dim sDistrict As String
        Dim sSSN As String
        sDistrict = ZeroPad(_CurrentEmployee.District, 3)
        sSSN = _CurrentEmployee.SSN

        PopXferRecord()

        If Not ValidateData(data) Then Return False

        ' Removing first keeps repeated saves from stacking handlers, which would run
        ' FinishedUpdating more than once; removing a handler that is not attached does nothing.
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        AddHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        _RetMaster.Update(EntryPoint._MySocketProxy, sDistrict, sSSN, _XferRecord)

        Return True
    End Function

    ''' <summary>
    ''' Copies the screen names and the employee keys into the outgoing record, with fixed values
    ''' for DrmSsn0 and DrmStatus. Errors are swallowed, so a partly filled record can still go on
    ''' to validation.
    ''' </summary>
    Private Sub PopXferRecord()
        Try
            With _XferRecord
                .DrmDiNo = _CurrentEmployee.District
                .DrmLastName = Trim(qtxtActLName.Text)
                .DrmFirstName = Trim(qtxtActFName.Text)
                .DrmMidInit = Trim(qtxtActMidInit.Text)
                .DrmSsn = _CurrentEmployee.SSN
                .DrmSsn0 = "0"
                .DrmStatus = "A "
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Detaches itself first so it runs once per request. Only an UpdateStatus of "03" counts as
    ''' success; anything else shows the returned message and cancels a pending close.
    ''' </summary>
    Private Sub FinishedUpdating(ByVal UpdateStatus As String, ByVal msg As String)
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        If UpdateStatus <> "03" Then
            _SaveClose = False
            DisplayStatus(msg)
        Else
            _IsDirty = False
            _IsSaved = True
            DisplayStatus("Record was successfully updated.")
            If _SaveClose Then
                _SaveClose = False
                CloseForm(Nothing)
            Else
                ' The fields and grid are cleared before GetData because RetMasterDataRcvd appends
                ' grid rows and writes cells from row 0; without the clear, old rows would stay
                ' and the indexes would drift.
                qtxtActLName.Clear()
                qtxtActFName.Clear()
                qtxtActMidInit.Clear()
                qtxtRetireName.Clear()
                qgPrevNames.ClearGrid()
                Try
                    qtxtActLName.Focus()
                Catch ex As Exception
                End Try
               
                GetData()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the caller, then Close, which still runs the dirty-check prompt in FormClosing.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()

    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    Public Sub DisplayMode()
        ''usually connected to status strip.
        If _SSManager Is Nothing Then
            'too soon in load
            Exit Sub
        End If

        ' ModeString turns the enum value into the text shown in the mode panel.
        _SSManager.DataAccessModePanel.Text = ModeString(Mode)

    End Sub

    Public Sub DisplayData()

    End Sub

    ''' <summary>
    ''' Looks the label up by the name set in SetUpStatusStrips; a missing panel raises an error
    ''' that is swallowed.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
       
    End Sub


    ''' <summary>
    ''' Logging and display sit in separate Try blocks, so a logging failure does not stop the
    ''' status message.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then
                'this is for early namebox startup message
                Exit Sub
            Else
                _SSManager.setStatusMessage(message)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' FormClosing reads this value to decide whether to ask before closing.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property


    ''' <summary>
    ''' Copies SearchParms, fills in SSN, district and a two-space status, then writes the copy back
    ''' so the change applies whether the property returns a value or a reference. The handler is
    ''' attached per request and removed on arrival.
    ''' </summary>
    Private Sub GetData()

        Dim p = _RetMaster.SearchParms
        p.SSN = _CurrentEmployee.SSN
        p.District = _CurrentEmployee.District
        p.Status = "  "
        _RetMaster.SearchParms = p
        AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _RetMaster.GetRecords(EntryPoint._MySocketProxy)

    End Sub

    ''' <summary>
    ''' Keeps the raw records for ValidateData, then parses each one with the server's data type.
    ''' Status "A" fills the active-name boxes and status "I" adds a previous-names row; other
    ''' statuses are ignored. The form is then marked clean.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster

        Catch ex As Exception
           
        End Try

        ' With no records, the method exits before the dirty flag is cleared and before the
        ' progress display is closed.
        If _RetMasterRecs Is Nothing Then Exit Sub
        Dim rowcount As Integer = 0

        Try
            For Each S As String In _RetMasterRecs
                Dim XferRetMaster = New D_RET_MASTER(Nothing).FromString(S, EntryPoint._MySocketProxy.ServerDataType)
                Select Case UCase(Trim(XferRetMaster.DrmStatus))
                    Case "A"
                        qtxtActLName.Text = Trim(XferRetMaster.DrmLastName)
                        qtxtActFName.Text = Trim(XferRetMaster.DrmFirstName)
                        qtxtActMidInit.Text = Trim(XferRetMaster.DrmMidInit)
                        ' The retirement name is first, middle and last joined by single spaces,
                        ' for example "FIRST M LAST"; an empty middle initial leaves two spaces.
                        qtxtRetireName.Text = Trim(XferRetMaster.DrmFirstName) & " " & _
                                                Trim(XferRetMaster.DrmMidInit) & " " & _
                                                Trim(XferRetMaster.DrmLastName)
                    Case "I"
                        qgPrevNames.AddRow()
                        Try
                            qgPrevNames.SetCellValue(0, rowcount, XferRetMaster.DrmLastName)
                            qgPrevNames.SetCellValue(1, rowcount, XferRetMaster.DrmFirstName)
                            qgPrevNames.SetCellValue(2, rowcount, XferRetMaster.DrmMidInit)
                            qgPrevNames.SetCellValue(3, rowcount, FormatTELTANORDateString(XferRetMaster.DrmAuditDate))
                            qgPrevNames.SetCellValue(4, rowcount, HPTimetoStr(XferRetMaster.DrmAuditTime))
                            qgPrevNames.SetCellValue(5, rowcount, XferRetMaster.DrmAuditId)
                            ' The row index advances only after all six cells are written.
                            rowcount = rowcount + 1
                        Catch ex As Exception

                        End Try

                End Select
            Next
        Catch ex As Exception

        End Try
        _IsDirty = False
        CloseProgress()

    End Sub

    ''' <summary>
    ''' Acts only on the form's direct child controls. Holding disables each enabled one; releasing
    ''' enables each disabled one and then reapplies SetFormMode, so the save buttons and name
    ''' fields return to the state the mode requires.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        For Each c As Control In Controls
            If c.Enabled = onhold Then
                Try
                    c.Enabled = Not onhold
                Catch ex As Exception
                End Try

            End If
        Next

        If Not onhold Then SetFormMode()

    End Sub

    ''' <summary>
    ''' Only the input and modify modes change control states; other modes leave them as they are.
    ''' </summary>
    Private Sub SetFormMode()

        'Establish current admin/ working mode:
        Select Case Mode

            Case DATA_FORM_MODE.doInputMode
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False
                qtxtActFName.Editable = False
                qtxtActLName.Editable = False
                qtxtActMidInit.Editable = False

            Case DATA_FORM_MODE.doModify

                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
                qtxtActFName.Editable = True
                qtxtActLName.Editable = True
                qtxtActMidInit.Editable = True


        End Select


    End Sub

    Private Sub btnSSN_Click(sender As Object, e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Toggles the SSN label's visibility and keeps the button caption matched to the next action.
    ''' </summary>
    Private Sub ShowHideSSN()

        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the shared flag, so other open forms of this class see the new value, but
    ''' highlighting is reapplied only to this form.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(CType(Me, Form))
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(CType(Me, Form))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Registers the tagged controls, then resets the shared flag from the auto-highlight setting,
    ''' which overrides any earlier Ctrl+H toggle.
    ''' </summary>
    Private Sub GetMyRequiredFields()
        Dim a() As Control = GetRequiredFields()

        RequiredFieldsHighlighter.RegisterForm(Me, a)
        _PinkON = (SettingsAutoHighlightRequiredFields)
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(CType(Me, Form))
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(CType(Me, Form))
        End If

    End Sub

    ''' <summary>
    ''' Scans the direct children of three containers for visible, non-label controls whose String
    ''' tag trims to "R". The array grows by one per match, and Nothing is returned if none match.
    ''' Controls nested deeper are not examined.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim a() As Control = Nothing
        Dim x As Integer

        x = 0
        For Each c As Control In GroupBox1.Controls
            If c.Tag IsNot Nothing Then
                If c.GetType Is GetType(TELTANORLabel) Then Continue For
                If c.Visible = False Then Continue For
                If c.Tag.GetType IsNot GetType(String) Then Continue For
                Dim Tg As String = CType(c.Tag, String)
                If Trim(Tg) = "R" Then
                    ReDim Preserve a(x)
                    a(x) = c
                    x = x + 1
                End If
            End If
        Next

        For Each c As Control In SplitContainer1.Panel1.Controls
            If c.Tag IsNot Nothing Then
                If c.GetType Is GetType(TELTANORLabel) Then Continue For
                If c.Visible = False Then Continue For
                If c.Tag.GetType IsNot GetType(String) Then Continue For
                Dim Tg As String = CType(c.Tag, String)
                If Trim(Tg) = "R" Then
                    ReDim Preserve a(x)
                    a(x) = c
                    x = x + 1
                End If
            End If
        Next

        For Each c As Control In SplitContainer1.Panel2.Controls
            If c.Tag IsNot Nothing Then
                If c.GetType Is GetType(TELTANORLabel) Then Continue For
                If c.Visible = False Then Continue For
                If c.Tag.GetType IsNot GetType(String) Then Continue For
                Dim Tg As String = CType(c.Tag, String)
                If Trim(Tg) = "R" Then
                    ReDim Preserve a(x)
                    a(x) = c
                    x = x + 1
                End If
            End If
        Next

        Return a
    End Function

    ''' <summary>
    ''' Uses the link node's trimmed description when one is assigned, otherwise the default text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)
    End Function


End Class
