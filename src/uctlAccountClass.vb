' Wraps an account-number editing control for one district and year, giving it a segmented numeric
' layout and switching it between read-only and editable according to the form mode. Setting Mode
' drives Editable, which pushes editability and lookup permission onto the inner control. A lookup
' request configures the shared GL lookup wrapper, opens it with the current text and starts a
' background worker that polls for the chosen account. The result is marshalled back to the UI
' thread and becomes the control's only list item, selected.
Imports QSSSystem.QSSNetBase
Imports QSSSystem.Databases
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.ConstantsAndStructures.QSSCommonFunctions
Imports QSSSystem.GUI.Controls
Imports QSSSystem.GUI.UI_SPECS

Public Class uctlAccountClass

    Public Event AccountTextChanged(ByVal sender As Object, ByVal newAccountText As String)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' Going through the Mode setter starts the control read-only with lookup off until a
        ' caller sets another mode.
        Mode = DATA_FORM_MODE.OPENING_MODE

    End Sub

    Public Sub New(ByVal district As GLDSYS.DISTRICT, ByVal mode As QSSEnumerations.DATA_FORM_MODE)
        Me.New()

        ' _district must be assigned before SetUp, which hands it to the module-level setup
        ' routine.
        _district = district
        Call SetUp()

        ' A district whose number or year is blank after trimming forces opening mode whatever
        ' mode was passed, so the control stays read-only.
        If district.No.Trim = String.Empty Or district.YrNo.Trim = String.Empty Then
            mode = DATA_FORM_MODE.OPENING_MODE
        End If
        Me.Mode = mode

    End Sub

    Private _editable As Boolean = True

    Private _mode As QSSEnumerations.DATA_FORM_MODE
    Private _district As GLDSYS.DISTRICT

#Region "Public Properties/Methods"
    Public Property Editable() As Boolean
        Get
            Return _editable
        End Get
        Set(ByVal value As Boolean)
            _editable = value
            Call SetEditable()
        End Set
    End Property

    Public Property Mode() As QSSEnumerations.DATA_FORM_MODE
        Get
            Return _mode
        End Get
        Set(ByVal value As QSSEnumerations.DATA_FORM_MODE)
            _mode = value
            ' Every mode except opening mode makes the control editable, and the Editable setter
            ' then applies that to the inner control.
            Editable = Not _mode = DATA_FORM_MODE.OPENING_MODE
        End Set
    End Property

    Public Property ClipText() As String
        Get
            Return acctAccount.ClipText
        End Get
        Set(ByVal value As String)
            acctAccount.ClipText = value
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return CType(Me.acctAccount, ComboBox).Text
        End Get
        Set(ByVal value As String)
            CType(Me.acctAccount, ComboBox).Text = value
        End Set
    End Property
    Friend Sub Clear()
        With Me
            .acctAccount.Clear()
            ' The displayed text is reset separately from the item list.
            CType(.acctAccount, ComboBox).Text = Nothing
        End With
    End Sub

    Public Sub SetUp()
        ' Setup account for particular District and Year
        Call modGlobal.SetUpAccountClass(acctAccount, _district)

        ' Any failure writing the 28-character placeholder is ignored, so setup still completes.
        Try
            '....add this line to increase visible account field size
            acctAccount.ClipText = New String(CChar("?"), 28)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UpdateAccountClass(ByVal clipText As String)
        ' This runs on the background worker's thread, so BeginInvoke queues the update onto the
        ' UI thread that owns the control rather than touching it directly.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), clipText)
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Delegate Sub UpdateAcctClassClipText(ByVal clipText As String)

    Private Sub UpdateClipText(ByVal clipText As String)
        ' Pseudo mode is switched off before the returned account is written.
        If acctAccount.PseudoMode Then
            acctAccount.ToggleAccountMode()
        End If
        acctAccount.ClipText = clipText
        ' The list is rebuilt to hold only the text produced by the new clip text, and selecting
        ' index 0 displays it.
        acctAccount.Clear()
        acctAccount.AddItem(CType(acctAccount, ComboBox).Text)


        CType(acctAccount, ComboBox).SelectedIndex = 0


    End Sub

    Friend Sub SetUpAccountClass(ByRef actin As QSSSystem.GUI.Controls.QSSAccountClassEditingControl, ByVal Districtin As QSSSystem.Databases.GLDSYS.DISTRICT)
        ' Any assignment that fails is skipped and the remaining setup still runs.
        On Error Resume Next

        Dim indx As Integer

        ' Nine numeric segments laid out as 2-4-4-4-1.3-3-3-3 give 27 digits joined by eight
        ' delimiters, a 35-character account; the last segment's null delimiter means nothing
        ' follows it.
        actin.FldCount = 9

        For indx = 0 To 8

            If indx = 0 Then
                actin.FldLen(indx) = 2
                actin.FldDelimiter(indx) = CChar("-")
            ElseIf indx <= 3 Then
                actin.FldLen(indx) = 4
                actin.FldDelimiter(indx) = CChar("-")
            ElseIf indx = 4 Then
                actin.FldLen(indx) = 1
                actin.FldDelimiter(indx) = CChar(".")
            Else
                actin.FldLen(indx) = 3

                If indx = 8 Then
                    actin.FldDelimiter(indx) = CChar(vbNullChar)
                Else
                    actin.FldDelimiter(indx) = CChar("-")
                End If

            End If

            actin.FldNumeric(indx) = True
        Next indx


        actin.AcctTitle = ""

        actin.AllowLookUp = True
        ' The data name uses the logged-in user's district and year, whereas the lookup builds it
        ' from _district.
        actin.DataName = "AccountEntryList" & QSSClass.UserDiNo & QSSClass.UserYear
        actin.Setup()


    End Sub

    Private Sub SetEditable()
        With Me
            .acctAccount.Editable = [Editable]
            .acctAccount.AllowLookUp = [Editable]
        End With

    End Sub


    Private Sub uctlAccountClass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub acctAccount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctAccount.Leave
        ' Only a read-only control is reset: on leaving, its text reverts to the first list item,
        ' discarding anything left in the text.
        If Editable Then Exit Sub

        Try
            With acctAccount
                If .ListCount >= 1 Then CType(acctAccount, System.Windows.Forms.ComboBox).Text = CType(acctAccount, System.Windows.Forms.ComboBox).Items(0).ToString
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub acctAccount_RequestLookUp(ByVal sender As Object, ByVal e As EventArgs) Handles acctAccount.RequestLookUp

        Dim LookupStatus As Integer
        Dim GLLookupAlreadyOpenText As String
        GLLookupAlreadyOpenText = "QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen"


        GLLookupWrapper.DontReturnAcct = False
        GLLookupWrapper.SessionID = QSSClass.SessionID
        GLLookupWrapper.UserDI = _district.No
        GLLookupWrapper.UserYR = _district.YrNo
        GLLookupWrapper.UserSite = QSSClass.UserSite
        GLLookupWrapper.DATAName = "AccountEntryList" & _district.No & _district.YrNo
        ' If InitLookup throws, LookupStatus keeps its default of 0 and the lookup is still shown.
        Try
            LookupStatus = GLLookupWrapper.InitLookup
        Catch ex As Exception

        End Try


        ' A nonzero status means another lookup screen is already open.
        If LookupStatus <> 0 Then
            Call MsgBox(GLLookupAlreadyOpenText)
        Else
            Try
                Call GLLookupWrapper.ShowLookUp(CType(acctAccount, System.Windows.Forms.ComboBox).Text)
                ' Only one polling worker runs at a time; a request made while it is busy shows
                ' the lookup without starting another.
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            Catch ex As Exception
                Call MsgBox(ex.Message)
            End Try
        End If

    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim accountClassReturned As String

        accountClassReturned = ""
        ' Polls the wrapper every 100 ms and keeps waiting while it returns blank or whitespace,
        ' so only a non-blank account ends the loop.
        Do While accountClassReturned.Trim.Length <= 0
            accountClassReturned = GLLookupWrapper.AccountReturned
            System.Threading.Thread.Sleep(100)
        Loop
        Call UpdateAccountClass(accountClassReturned)
    End Sub
#End Region

End Class
