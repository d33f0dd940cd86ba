' Starts the retirement-processing client and holds the module-wide state that its forms share.
' main parses the command line, registers the main form and the socket and XDS callbacks, and
' opens the server connection. It then requests settings and master files and pumps Windows
' messages until the DoneGettingSettings and DoneGettingMF handlers set the flags it polls; user
' security is loaded between those two waits, and image lists and module security after them. With
' no modid argument it runs the main form. Otherwise RunByCommandArg maps the module name to a
' link node, checks its security flag, finds an employee when the module needs one, and runs a
' single task form as the application's main window.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.GUI.GlobalDialogs
Imports System.Text

''' <summary>
''' Every Friend field here is one app-wide instance shared by all forms. Forms created when the
''' module loads are replaced with new instances when RunByCommandArg launches them from the command
''' line.
''' </summary>
Module EntryPoint
    ''' <summary>
    ''' One row of the recently submitted jobs list. AddToJobHistory creates these and appends them
    ''' to __JobHistory, then asks frmRecentJobs to refresh its grid.
    ''' </summary>
    Public Class JobHistoryItem
        Public Property Desc As String = ""
        Public Property Jobnum As String = ""
        Public Property RanAt As DateTime
        Private _StreamName As String
        Public Property StreamName() As String
            Get
                ' The value is stored as given but always read back upper-cased, so a stream set
                ' as "abc.job" reads as "ABC.JOB"; any comparison against StreamName must use
                ' upper case.
                Return Format(_StreamName, "").ToUpper
            End Get
            Set(ByVal Value As String)
                _StreamName = Value
            End Set
        End Property
        ''' <summary>
        ''' Callers pass arguments in the order Jobnum, Desc, StreamName, RanAt, which differs from
        ''' the order the properties are declared in. StreamName is assigned through its property
        ''' setter.
        ''' </summary>
        Public Sub New(ByVal Jobnum As String, ByVal Desc As String, ByVal StreamName As String, ByVal RanAt As DateTime)
            Me.Desc = Desc
            Me.Jobnum = Jobnum
            Me.RanAt = RanAt
            Me.StreamName = StreamName
        End Sub
    End Class

    ' Used with EMP_SEARCH result vars
    Friend Const EMP_EXT_REF_LEN As Integer = 6

    ''' <summary>
    ''' These are keys for the tree image list. Each state has a pair: the even value is the normal
    ''' icon and the next odd value is its _D variant. SetupImageLists registers each icon under the
    ''' constant's ToString, so TREE_LOCKED_D is stored under the key "3". Renumbering these changes
    ''' the keys that any lookup must use.
    ''' </summary>
    Friend Const TREE_SUBMENU As Integer = 0
    Friend Const TREE_SUBMENU_D As Integer = 1
    Friend Const TREE_LOCKED As Integer = 2
    Friend Const TREE_LOCKED_D As Integer = 3
    Friend Const TREE_NOACCESS As Integer = 4
    Friend Const TREE_NOACCESS_D As Integer = 5
    Friend Const TREE_REGULAR As Integer = 6
    Friend Const TREE_REGULAR_D As Integer = 7
    Friend Const TREE_SELECTED As Integer = 8
    Friend Const TREE_SELECTED_D As Integer = 9
    Friend Const TREE_EXPAND As Integer = 10
    Friend Const TREE_EXPAND_D As Integer = 11
    Friend Const TREE_COLLAPSE As Integer = 12
    Friend Const TREE_COLLAPSE_D As Integer = 13
    ''' <summary>
    ''' TREE_MACRONODE is the only tree image without a _D partner; its key is "14".
    ''' </summary>
    Friend Const TREE_MACRONODE As Integer = 14

    ''' <summary>
    ''' These are the two USERSEC request names whose answers GetUserSecurity forces to 50
    ''' characters each and joins into the single CHGDIS entry of _SecuritySettings.
    ''' </summary>
    Friend Const CHGDIS0 As String = "CHGDIS0"
    Friend Const CHGDIS1 As String = "CHGDIS1"

    ''' <summary>
    ''' These names are sent as USERSEC requests and also used as keys in _SecuritySettings.
    ''' GetUserSecurity stores CHGDIS, EMPMASK, GUIEMPID, GETEMX, RCA640, POSCTL and RCA2PI under
    ''' these exact strings.
    ''' </summary>
    Friend Const CHGDIS As String = "CHGDIS"
    Friend Const EMPMASK As String = "EMPMASK"
    Friend Const GUIEMPID As String = "GUIEMPID"
    Friend Const GETEMX As String = "GETEMX"
    Friend Const RCA640 As String = "RCA640"
    Friend Const CAPDLXML As String = "CAPDLXML"
    Friend Const PP0002KC As String = "PP0002KC"
    Friend Const PP02MAMD As String = "PP02MAMD"
    Friend Const PPNCLOG As String = "PPNCLOG"
    Friend Const PPSECAH As String = "PPSECAH"
    Friend Const PP02CO00 As String = "PP02CO00"
    Friend Const PP02CO01 As String = "PP02CO01"
    Friend Const PP02CO02 As String = "PP02CO02"
    Friend Const PP02CO03 As String = "PP02CO03"
    Friend Const PP02CO04 As String = "PP02CO04"
    Friend Const PP02CO05 As String = "PP02CO05"
    Friend Const PP02CO06 As String = "PP02CO06"
    Friend Const PP02CO07 As String = "PP02CO07"
    Friend Const PP02CO08 As String = "PP02CO08"
    Friend Const PP02CO09 As String = "PP02CO09"
    Friend Const PP02CO10 As String = "PP02CO10"
    Friend Const PP02CO11 As String = "PP02CO11"
    Friend Const PP02CO12 As String = "PP02CO12"
    Friend Const PP02CO13 As String = "PP02CO13"
    Friend Const PP02CO14 As String = "PP02CO14"
    Friend Const PP02TE As String = "PP02TE"
    Friend Const POSCTL As String = "POSCTL"
    Friend Const PPSECPH As String = "PPSECPH"
    Friend Const PP02TC As String = "PP02TC"
    Friend Const PP02BM As String = "PP02BM"
    Friend Const BMFLDD As String = "BMFLDD"
    Friend Const BMFLDM As String = "BMFLDM"
    Friend Const BMINVC As String = "BMINVC"
    Friend Const RCA2PI As String = "RCA2PI"

    ''' <summary>
    ''' The DoneGettingSettings handler sets this to True. main spins on it, calling DoEvents so the
    ''' handler can run, and does not go on until it becomes True.
    ''' </summary>
    Private _SettingsReceived As Boolean = False
    Private _ReadyToShowForm As Boolean = False
    ''' <summary>
    ''' DoneGettingMF sets this only after all four master-file dictionaries are built. The second
    ''' wait loop in main polls it.
    ''' </summary>
    Private _MasterfilesReceived As Boolean = False
    Private _theQuikPeekDicString As String = Nothing

    ''' <summary>
    ''' These exit codes are passed to Environment.Exit. Both exception handlers below end the
    ''' process with EXIT_ABNORMAL, which is -2.
    ''' </summary>
    Public Const EXIT_NORMAL As Integer = 0
    Public Const EXIT_ABORTIVE As Integer = -1
    Public Const EXIT_ABNORMAL As Integer = -2


    ''' <summary>
    ''' main uses this instance for SetupComms. The other startup steps in main call shared members
    ''' of the same type instead.
    ''' </summary>
    Friend _TELTANORStartup As New TELTANORSystem.TELTANORNetBase.TELTANORStartup
    ''' <summary>
    ''' The main form is created when the module loads. This lets main register it as the main form
    ''' and as the terminator before any connection exists, and lets SetupImageLists fill its image
    ''' lists before it is shown.
    ''' </summary>
    Friend _mainForm As New frmMain
    ''' <summary>
    ''' main fills this field by field with app, module and task names. It is then assigned to the
    ''' client socket proxy's TaskInfo, so it has to be set before that assignment.
    ''' </summary>
    Friend _TaskInformation As ServerTaskInfo
    ''' <summary>
    ''' This is the client socket taken from startup. Every server call in this module passes it:
    ''' link nodes, employee search and retirement state info. DoneGettingMF also reads its
    ''' ServerDataType to choose the environment code.
    ''' </summary>
    Friend _MySocketProxy As TELTANORSocketProxy
    ''' <summary>
    ''' GetUserSecurity fills this dictionary once. Dictionary.Add throws on a repeated key, so
    ''' calling GetUserSecurity a second time without clearing the dictionary fails.
    ''' </summary>
    Friend _SecuritySettings As New Dictionary(Of String, String)
    Friend _MyLargeStringSaver As LargeStringSaver
    ''' <summary>
    ''' A value of Nothing means the history is empty. AddToJobHistory grows the array one slot at a
    ''' time, and ClearJobHistory puts it back to Nothing.
    ''' </summary>
    Friend __JobHistory() As JobHistoryItem
    ''' <summary>
    ''' This field and the three below hold details of the most recently submitted job.
    ''' CheckJobComplete reads them, and AddToJobHistory blanks them after each entry is added.
    ''' </summary>
    Friend __LastStreamFile As String
    Friend __LastLinkNodeText As String
    Friend __LastJobNumber As String
    Friend __LastJobTime As DateTime
    Friend __AppIsClosing As Boolean

    ''' <summary>
    ''' This handler covers an unhandled exception at AppDomain level. It logs the exception first,
    ''' so a log entry exists even if the user declines everything else. Answering Yes to the first
    ''' prompt mails the exception and then offers to show the detail text. Answering Yes to the
    ''' last prompt ends the process with EXIT_ABNORMAL. Any exception raised while doing this is
    ''' caught and also ends the process, so nothing propagates out of the handler.
    ''' </summary>
    Private Sub TELTANORUnhandledExceptionHandler(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        Try
            Dim theException As System.Exception
            Dim strMessage As String
            Dim strExceptionDetail As String

            ' ExceptionObject is typed as Object. CType throws if something other than an
            ' Exception was thrown, and the Catch turns that into an immediate exit.
            theException = CType(e.ExceptionObject, System.Exception)
            ' The detail text is built before any prompt, so it is ready if the user later asks to
            ' see it.
            strExceptionDetail = TELTANORExceptionManager.GetExceptionDetail(theException)
            strMessage = "An exception has occurred in the program. " & vbCrLf & vbCrLf
            strMessage = strMessage & "Would you like to let TELTANOR know about this?" & vbCrLf & vbCrLf

            TELTANORExceptionManager.LogException(theException, False)

            ' Adding the two style flags produces an Integer, so CType converts the sum back to
            ' MsgBoxStyle before it is passed to MsgBox.
            If MsgBox(strMessage, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then

                TELTANORExceptionManager.EmailException(theException)

                'Also, inform the user about the mail
                If MsgBox("Would you like to see the exception information?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then
                    strMessage = "Exception Information:" & vbCrLf & vbCrLf & strExceptionDetail & vbCrLf
                    MsgBox(strMessage, CType(MsgBoxStyle.Information, MsgBoxStyle))
                End If
            End If

            ' If the user answers No, the handler returns and the program keeps running after the
            ' exception.
            If MsgBox("Would you like to close the program? (Recommended)", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then
                Environment.Exit(EXIT_ABNORMAL)
            End If
        Catch exx As Exception
            Environment.Exit(EXIT_ABNORMAL)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same flow as the handler above, but for exceptions raised on the Windows
    ''' Forms UI thread. The exception comes straight from e.Exception, so no cast is needed and the
    ''' cast failure path above does not apply.
    ''' </summary>
    Private Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Try
            Dim theException As System.Exception
            Dim strMessage As String
            Dim strExceptionDetail As String

            theException = e.Exception
            strExceptionDetail = TELTANORExceptionManager.GetExceptionDetail(theException)
            strMessage = "An exception has occurred in the program. " & vbCrLf & vbCrLf
            strMessage = strMessage & "Would you like to let TELTANOR know about this?" & vbCrLf & vbCrLf

            TELTANORExceptionManager.LogException(theException, False)

            If MsgBox(strMessage, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then

                TELTANORExceptionManager.EmailException(theException)

                'Also, inform the user about the mail
                If MsgBox("Would you like to see the exception information?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then
                    strMessage = "Exception Information:" & vbCrLf & vbCrLf & strExceptionDetail & vbCrLf
                    MsgBox(strMessage, CType(MsgBoxStyle.Information, MsgBoxStyle))
                End If
            End If

            ' As above, answering No lets the UI thread carry on. Answering Yes ends the process
            ' with -2.
            If MsgBox("Would you like to close the program? (Recommended)", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then
                Environment.Exit(EXIT_ABNORMAL)
            End If
        Catch exx As Exception
            Environment.Exit(EXIT_ABNORMAL)
        End Try
    End Sub

    ''' <summary>
    ''' These callback objects are registered with the shared global class in main. WithEvents lets
    ''' the Handles clauses in this module receive their DoneGettingMF, DoneGettingSettings,
    ''' NotifyProcessCommand and NotifyReceiveComplete events.
    ''' </summary>
    Friend WithEvents _SCB As New MySocketCallBack
    Friend WithEvents _XDSCB As New MyXDSCallBack
    Friend WithEvents _STCB As New MyServerTimerCallBack
    Friend WithEvents _SSCB As New MyServerStatusCallBack
    ''' <summary>
    ''' This is the backing field for the JobScriptForm property, which recreates the form whenever
    ''' this field is Nothing or has been disposed.
    ''' </summary>
    Private _JobScriptForm As New frmJobScript
    ''' <summary>
    ''' These task forms are created when the module loads. RunByCommandArg replaces the matching
    ''' field with a new instance before running it, so the launched form starts without state from
    ''' an earlier instance.
    ''' </summary>
    Friend _PERSDataForm As New frmPERSData
    Friend _STRSDataForm As New frmSTRSData
    Friend _RetMasterForm As New frmRetMaster
    Friend _TransCtlForm As New frmTransCtl
    ''' <summary>
    ''' RunByCommandArg sets this True whenever it launches either reporting period control module
    ''' (CARTPCS or CARTPCP).
    ''' </summary>
    Friend _TransCtlFormIsLoaded As Boolean
    Friend _STRSLoadForm As New frmSTRSLoad
    Friend _PERSLoadForm As New frmPERSLoad
    Friend _ReportForm As New frmReport
    Friend _RCA610form As New frmEmployeeCommentList_RCA610
    Friend _RCA620form As New frmEmployeeControlList_RCA620
    Friend _RCA630form As New frmRCA630
    Friend _RCA640form As New frmRCA640
    Friend _RCA650form As New frmRCA650
    Friend _RCA660form As New frmRCA660
    Friend _RCA670form As New frmRCA670
    Friend _RCA710form As New frmRCA710
    Friend _RCA720form As New frmRCA720
    Friend _RCA680form As New frmRCA680
    Friend _PrelistFinalForm As New frmPERSSTRSPreListandFinal
    Friend _RCA681form As New frmRCA681
    Friend _RCA730form As New frmRCA730
    Friend _RCA740form As New frmRCA740
    Friend _RCA810form As New frmRCA810
    Friend _RCA820form As New frmRCA820
    Friend _RCA825form As New frmRCA825
    Friend _RCA900form As New frmRCA900
    Friend _RCA340form As New frmRCA340
    Friend _RCA341form As New frmXMLDownload
    ''' <summary>
    ''' Several fields share a form type, such as frmTransCtl or frmPERSSTRSPreListandFinal. Each
    ''' menu entry therefore has its own instance of the same form.
    ''' </summary>
    Friend _CARTPCSform As New frmTransCtl
    Friend _CARTPCPform As New frmTransCtl
    Friend _CARTPCSNEWform As New frmTransCtlAllSTRS
    Friend _CARTPLSform As New frmPERSSTRSPreListandFinal
    Friend _CARTFLSform As New frmPERSSTRSPreListandFinal
    Friend _CARTPLPform As New frmPERSSTRSPreListandFinal
    Friend _CARTFLPform As New frmPERSSTRSPreListandFinal
    Friend _CARTIFSform As New frmPERSSTRSPreListandFinal
    Friend _CARTIFPform As New frmPERSSTRSPreListandFinal
    Friend _RCA002form As New frmRCA002
    Friend _CARTAIform As New frmCARTAI
    Friend _CARTPIform As New frmCARTPI

    'Global security variables
    Friend __Usersec_RCA640 As UserSecurityManager.USERSEC_RCA640
    ''' <summary>
    ''' This and __Usersec_RCA640 are global security structures. GetUserSecurity initializes
    ''' __Usersec_RCA640 and stores its Buffer as the RCA640 entry of _SecuritySettings.
    ''' </summary>
    Friend __Usersec_CAPDLXML As UserSecurityManager.USERSEC_CAPDLXML

    ''' <summary>
    ''' These data objects are declared WithEvents so that Handles clauses can attach to their
    ''' events. No handler for them appears in this module.
    ''' </summary>
    Friend WithEvents _RetMaster As New RetMaster
    Friend WithEvents _STRSData As New STRSTrans
    Friend WithEvents _PERSData As New PERSTrans
    Friend WithEvents _MTransCtl As New MTransCtl
    Friend WithEvents _LoadSTRSorPERS As New LoadSTRSorPERS
    Friend WithEvents _PrelistFinalSTRSorPERS As New PrelistFinalSTRSorPERS

    'HRE Job Menu server information variables
    Friend _QStartup As New TELTANORStartup
    ''' <summary>
    ''' This second set of callbacks, together with _QStartup and the fields below, serves the job
    ''' menu server connection that SetupJobMenuSocket sets up. The _HRSCB handlers at the end of
    ''' this module receive its socket events.
    ''' </summary>
    Friend WithEvents _SCBJobMenu As New MySocketCallBack
    Friend WithEvents _STCBJobMenu As New MyServerTimerCallBack
    Friend WithEvents _SSCBJobMenu As New MyServerStatusCallBack
    Friend _SocketProxyJobMenu As TELTANORSocketProxy
    Friend _TaskInformationJobMenu As ServerTaskInfo

    'Everyone needs this baby right here
    Friend booServerResponse As Boolean

    ''' <summary>
    ''' Windows Forms and its message boxes need a single-threaded apartment on the thread that runs
    ''' main. Start-up runs strictly in sequence: settings must arrive before user security is read,
    ''' and master files must arrive before image lists, security and the first form.
    ''' </summary>
    <STAThread()>
    Public Sub main(ByVal cmdArgs() As String)
        ' This stays empty unless the command line supplies a modid key. An empty value means the
        ' normal main form runs at the end of main.
        Dim strModId As String = ""

        ' The handlers are hooked up first, so failures in the rest of start-up reach the
        ' exception manager.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf TELTANORExceptionManager.TELTANORUnhandledApplicationExceptionHandler
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf TELTANORExceptionManager.TELTANORThreadExceptionHandler

        If cmdArgs.Length > 0 Then
            ' The arguments are joined back together with spaces and parsed again as key pairs. If
            ' parsing fails, CmdLineDictionary is not replaced, strModId stays empty and the main
            ' form runs.
            If TELTANORCommandLineParser.ParseCmdLineString(Join(cmdArgs, " ")) Then
                TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
                With TELTANORGlobal.CmdLineDictionary
                    ' modid is expected to hold two space-separated tokens, such as "X CARTRM".
                    ' RunByCommandArg validates that format later.
                    If .ContainsKey("modid") Then strModId = .Item("modid")
                End With
            End If
        Else
            ' When there are no arguments at all, PORT and SID come from string resources instead.
            ' Add throws if either key is already in the dictionary.
            TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
            TELTANORGlobal.CmdLineDictionary.Add("SID", TELTANORGlobal.GetTELTANORStringRes("SID"))
        End If

        ' All of these registrations happen before the startup call below, so the main form, the
        ' terminator and the four callbacks are known before the connection is made.
        TELTANORClass.RegisterMainForm(_mainForm)
        TELTANORGlobal.RegisterTerminator(_mainForm)
        TELTANORGlobal.RegisterSocketCallBack(_SCB)
        TELTANORGlobal.RegisterXDSCallBack(_XDSCB)
        TELTANORGlobal.RegisterServerTimerCallBack(_STCB)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_SSCB)

        ' This provisional title appears in the progress messages. It is replaced once the
        ' retirement state is known, near the end of main.
        TELTANORGlobal.ApplicationFriendlyName = "HR Retirement Processing"

        TELTANORStartup.TELTANORStartUp(False, 9, -1)

        TELTANORStartup.SetupQCC()

        ' A status line is only added when some form is already open.
        If Application.OpenForms.Count > 0 Then
            TELTANORGlobal.AddStatus(1, "Setup communication to TELTANORControlCenter")
        End If

        _TaskInformation.Task_App = "HRE"
        _TaskInformation.Task_Module = "HRCART"
        _TaskInformation.Task_Task = "GENERAL"
        _TELTANORStartup.SetupComms(_TaskInformation, "QPERSONNEL", "HRCART")

        _TaskInformation.Task_App = "HRE"
        _TaskInformation.Task_Module = "HRCART"
        _TaskInformation.Task_Task = "GENERAL"
        ' The proxy is taken from the shared startup class after SetupComms has run, and it
        ' receives the task info set just above.
        _MySocketProxy = TELTANORStartup.ClientSocket
        _MySocketProxy.TaskInfo = _TaskInformation
        ' __MPE becomes True only when ServerDataType equals "MPE" exactly. The comparison
        ' produces a Boolean, which is what gets assigned.
        __MPE = _MySocketProxy.ServerDataType = "MPE" 'mpe=true

        ' This processes pending window messages between steps, so progress windows can repaint
        ' before the next blocking call.
        Application.DoEvents()

        'Setup SocketProxy for HRE Job Menu Server
        SetupJobMenuSocket()
        ' The saver is created for the same app and module names (HRE, HRCART) used in the task
        ' info.
        _MyLargeStringSaver = New LargeStringSaver("HRE", "HRCART")

        ' This request is asynchronous. The reply arrives through _XDSCB.DoneGettingSettings,
        ' which sets _SettingsReceived.
        TELTANORStartup.GetSettings(TELTANORClass.UserName, "HRE", "HRCART", "GENERAL", Nothing, False, False)

        Application.DoEvents()
        ' The progress percentages rise with each start-up step: 84, then 90, 93 and 96.
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requested XDS for Settings. Waiting for reply...", 84, True, False, 0)

        'Wait for Settings to be received
        While _SettingsReceived = False
            ' This loop has no timeout. Start-up stays here, pumping messages so that the settings
            ' callback can run, until the handler sets the flag.
            Application.DoEvents()
        End While

        Application.DoEvents()

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Settings received. Requesting UserSec from XDS..", 90, True, False, 0)

        'Load all security settings
        GetUserSecurity()

        Application.DoEvents()

        ' GetUserSecurity has now returned. It reads its USERSEC strings synchronously, so no wait
        ' loop is needed for it.
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received User Security...", 93, True, False, 0)

        'Setup and request all masterfile instances at once
        LoadMasterFiles()

        ' LoadMasterFiles has queued four tables and requested them. DoneGettingMF builds the
        ' dictionaries and then sets _MasterfilesReceived.
        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requested XDS for master files. Waiting for reply...", 96, True, False, 0)

        'Wait for all masterfiles to be received
        While _MasterfilesReceived = False
            ' This is the same open-ended wait as for settings, ended only by DoneGettingMF.
            Application.DoEvents()
        End While

        ' The main form's image lists are filled before it or any command-line form is run.
        SetupImageLists()

        ' Security for the QPERSONNEL/HRCART module is requested and then retrieved. The resulting
        ' access flag becomes __GlobalSecurityFlag, which SetLinkNodeSecFlag checks before it
        ' grants "W".
        QSSXDSProxy.SecurityRequestForModule("QPERSONNEL", "HRCART")
        QSSXDSProxy.SecurityRetrieveForModule("QPERSONNEL", "HRCART", False, True)
        __GlobalSecurityFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", "HRCART", "", True)
        If TELTANORGlobal.GlobalWriteAccess = False Then __GlobalSecurityFlag = "R" ' User may have global write but no module write

        ' The retirement state info comes from the server. Its State is turned into a title by
        ' GetStateTitle and NameCaps, and that title is placed between "HR " and " Retirement
        ' Processing".
        __GlobalRetirementStateInfo = GlobalServerCalls.GetRetirementStateInfo(_MySocketProxy)
        TELTANORGlobal.ApplicationFriendlyName = "HR " & NameCaps(GetStateTitle(__GlobalRetirementStateInfo.State)) & " Retirement Processing"

        ' An empty modid runs the full main form. Any other value goes to RunByCommandArg, which
        ' runs at most one form; main then returns.
        Select Case strModId
            Case ""
                Application.Run(_mainForm)
            Case Else
                'Calls the appropriate function based on command line string
                RunByCommandArg(strModId)
        End Select

    End Sub

    Friend Sub ShowAbout()
        TELTANORAbout.LaunchAbout()
    End Sub

    ''' <summary>
    ''' Collects the user's security strings from USERSEC requests into _SecuritySettings under
    ''' fixed keys. The district list comes from two requests. Each answer is trimmed and forced to
    ''' 50 characters, then the two are joined into one 100-character string in which position n-1
    ''' stands for district n. The user's own district is then forced to "Y". The other entries are
    ''' stored as returned.
    ''' </summary>
    Friend Sub GetUserSecurity()
        Dim strCommand As String = Nothing
        Dim strSec1 As StringBuilder
        Dim strSec2 As StringBuilder
        Dim strSec3 As StringBuilder
        Dim strSec4 As StringBuilder
        Dim strSec5 As StringBuilder
        Dim strSec6 As StringBuilder
        Dim strSec7 As StringBuilder

        strCommand = TELTANORClass.ProcessRequestForUSERSEC(CHGDIS0, 1, 70)
        strCommand = Trim(strCommand)
        ' Forcing each half to exactly 50 characters means the CHGDIS1 flags always start at index
        ' 50 of the combined string.
        strCommand = CoreRoutines.GetFixedLengthString(strCommand, 50, " "c, True)
        strSec1 = New StringBuilder(strCommand)

        strCommand = TELTANORClass.ProcessRequestForUSERSEC(CHGDIS1, 1, 70)
        strCommand = Trim(strCommand)
        strCommand = CoreRoutines.GetFixedLengthString(strCommand, 50, " "c, True)
        ' Append changes strSec1 in place and returns the same builder, so this assignment keeps
        ' the same object.
        strSec1 = strSec1.Append(strCommand)

        'We want to make sure that the current di is available in accessiblle di
        Try
            ' For example, a UserDiNo of "7" sets index 6 to "Y". A non-numeric district, district
            ' 0, or a district above 100 throws here. The exception is swallowed and the string
            ' stays as received.
            strSec1(CInt(TELTANORClass.UserDiNo) - 1) = "Y"c
        Catch ex As Exception

        End Try

        ' EMPMASK, GUIEMPID and GETEMX are stored untrimmed, at whatever length the server returns
        ' them.
        strCommand = TELTANORClass.ProcessRequestForUSERSEC(EMPMASK, 1, 70)
        strSec2 = New StringBuilder(strCommand)

        strCommand = TELTANORClass.ProcessRequestForUSERSEC(GUIEMPID, 1, 70)
        strSec3 = New StringBuilder(strCommand)

        strCommand = TELTANORClass.ProcessRequestForUSERSEC(GETEMX, 1, 70)
        strSec4 = New StringBuilder(strCommand)

        'RCA640 user sec single-char flag stores auto-screen clear and hide/show d.o.b on screen status
        __Usersec_RCA640.Initialize()
        ' No server request is made for RCA640 here. Its entry is whatever the structure's Buffer
        ' holds after Initialize.
        strSec5 = New StringBuilder(__Usersec_RCA640.Buffer)

        strCommand = TELTANORClass.ProcessRequestForUSERSEC(POSCTL, 1, 70)
        strSec6 = New StringBuilder(strCommand)

        strCommand = TELTANORClass.ProcessRequestForUSERSEC(RCA2PI, 1, 70)
        strSec7 = New StringBuilder(strCommand)

        ' Every key must be new to the dictionary. Add throws ArgumentException if this method
        ' runs again without the dictionary being cleared.
        With _SecuritySettings
            .Add(CHGDIS, strSec1.ToString)
            .Add(EMPMASK, strSec2.ToString)
            .Add(GUIEMPID, strSec3.ToString)
            .Add(GETEMX, strSec4.ToString)
            .Add(RCA640, strSec5.ToString)
            .Add(POSCTL, strSec6.ToString)
            .Add(RCA2PI, strSec7.ToString)
        End With

    End Sub

    ''' <summary>
    ''' Appends a job to __JobHistory and resets the last-job fields. ReDim Preserve with the
    ''' current Length as the new upper bound grows the array by exactly one: with 2 items the new
    ''' bound is 2, giving 3 slots, and the new item goes into index 2. The recent jobs form is
    ''' refreshed only when it is visible.
    ''' </summary>
    Friend Sub AddToJobHistory(ByVal Jobnum As String, ByVal Desc As String, ByVal StreamName As String, ByVal RanAt As DateTime)
        If __JobHistory Is Nothing Then
            ReDim __JobHistory(0)
        Else
            ReDim Preserve __JobHistory(__JobHistory.Length)
        End If
        __JobHistory(__JobHistory.Length - 1) = New JobHistoryItem(Jobnum, Desc, StreamName, RanAt)
        ' Blanking these fields means that a later CheckJobComplete, if no new job number has been
        ' recorded in the meantime, takes its "error" branch. Setting the DateTime field to
        ' Nothing stores DateTime.MinValue.
        __LastJobNumber = ""
        __LastLinkNodeText = ""
        __LastJobTime = Nothing
        __LastStreamFile = ""
        ' frmRecentJobs is used here through its default instance. Visible stays False until that
        ' instance has been shown, so no grid refresh is attempted before then.
        If frmRecentJobs.Visible Then
            frmRecentJobs.UpdateGrid()
        End If
    End Sub

    Friend Sub ClearJobHistory()
        ' Setting the array to Nothing is how the module represents an empty history.
        ' IsJobHistoryEmpty and GetJobHistoryMenuText both test for it.
        __JobHistory = Nothing
        If frmRecentJobs.Visible Then
            frmRecentJobs.UpdateGrid()
        End If
    End Sub

    ''' <summary>
    ''' Records the most recently submitted job in the history. When __LastJobNumber is empty, the
    ''' entry gets the job number "error"; in VB, Nothing also compares equal to "". The stream name
    ''' kept is the part of __LastStreamFile before the first ".!", so "PAYRUN.!02" gives "PAYRUN".
    ''' Exceptions raised while recording are swallowed, so the caller is never interrupted.
    ''' </summary>
    Friend Sub CheckJobComplete()
        If __LastJobNumber <> "" Then
            Try
                AddToJobHistory(__LastJobNumber, __LastLinkNodeText, Split(__LastStreamFile, ".!")(0), __LastJobTime)
            Catch ex As Exception

            End Try
            Exit Sub
        Else
            Try
                AddToJobHistory("error", __LastLinkNodeText, Split(__LastStreamFile, ".!")(0), __LastJobTime)
            Catch ex As Exception

            End Try
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A history of Nothing and a zero-length array both count as empty. AddToJobHistory always
    ''' leaves at least one item.
    ''' </summary>
    Friend Function IsJobHistoryEmpty() As Boolean
        Return __JobHistory Is Nothing OrElse __JobHistory.Length = 0
    End Function
    ''' <summary>
    ''' Both the menu item's text and its enabled state come from GetJobHistoryMenuText. The item is
    ''' disabled exactly when that text contains "[Empty]". Errors, such as a Nothing menu item, are
    ''' swallowed.
    ''' </summary>
    Friend Sub SetJobHistoryMenuState(ByVal tsmRecentJobs As ToolStripItem)
        Try
            Dim strText As String = GetJobHistoryMenuText()
            tsmRecentJobs.Text = strText
            tsmRecentJobs.Enabled = Not strText.Contains("[Empty]")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Examples: no history gives "Recently Submitted Jobs [Empty]", one entry gives "[1 item]",
    ''' and five entries give "[5 items]". SetJobHistoryMenuState looks for the "[Empty]" marker, so
    ''' rewording it changes when the menu is enabled.
    ''' </summary>
    Friend Function GetJobHistoryMenuText() As String
        If __JobHistory Is Nothing OrElse __JobHistory.Length = 0 Then
            Return "Recently Submitted Jobs [Empty]"
        ElseIf __JobHistory.Length = 1 Then
            Return "Recently Submitted Jobs [1 item]"
        ElseIf __JobHistory.Length <> 1 Then
            Return "Recently Submitted Jobs [" & __JobHistory.Length.ToString & " items]"
        End If
        Return "Recently Submitted Jobs [Empty]"
    End Function

    Friend ReadOnly Property JobScriptForm() As frmJobScript
        Get
            ' A form that has been closed is disposed, so a new one is created on demand. Callers
            ' always get a usable, not yet disposed instance.
            If _JobScriptForm Is Nothing OrElse _JobScriptForm.IsDisposed = True Then _JobScriptForm = New frmJobScript()
            Return _JobScriptForm
        End Get
    End Property


    ''' <summary>
    ''' Adds icons to the main form's two image lists. Tree icons are keyed by the TREE_ constants'
    ''' numeric text, "0" to "14", so lookups by key do not depend on the order of these calls,
    ''' although lookups by index would. The other icons use descriptive keys such as
    ''' "SEARCH4PEOPLE".
    ''' </summary>
    Private Sub SetupImageLists()
        With _mainForm

            With .imgTree
                .Images.Add(TREE_SUBMENU.ToString, TELTANORGlobal.GetTELTANORIcon("icoCHILDMENU16"))
                .Images.Add(TREE_SUBMENU_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoCHILDMENU16_D"))
                .Images.Add(TREE_LOCKED.ToString, TELTANORGlobal.GetTELTANORIcon("icoDOCLOCKED16"))
                .Images.Add(TREE_LOCKED_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoDOCLOCKED16_D"))
                .Images.Add(TREE_NOACCESS.ToString, TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS16"))
                .Images.Add(TREE_NOACCESS_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS16_D"))
                .Images.Add(TREE_REGULAR.ToString, TELTANORGlobal.GetTELTANORIcon("icoQSSJOBMENU16"))
                .Images.Add(TREE_REGULAR_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoQSSJOBMENU16_D"))
                .Images.Add(TREE_SELECTED.ToString, TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN16"))
                .Images.Add(TREE_SELECTED_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN16_D"))
                .Images.Add(TREE_EXPAND.ToString, TELTANORGlobal.GetTELTANORIcon("icoEXPANDBRANCHES16"))
                .Images.Add(TREE_EXPAND_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoEXPANDBRANCHES16_D"))
                .Images.Add(TREE_COLLAPSE.ToString, TELTANORGlobal.GetTELTANORIcon("icoCOLLAPSEBRANCHES16"))
                .Images.Add(TREE_COLLAPSE_D.ToString, TELTANORGlobal.GetTELTANORIcon("icoCOLLAPSEBRANCHES16_D"))
                .Images.Add(TREE_MACRONODE.ToString, TELTANORGlobal.GetTELTANORIcon("icoEXECUTE16"))
            End With

            With .imgOther
                .Images.Add("SEARCH4PEOPLE", TELTANORGlobal.GetTELTANORIcon("search"))
                .Images.Add("BYEXTREF", TELTANORGlobal.GetTELTANORIcon("icoPASTE24"))
                .Images.Add("BYSSN", TELTANORGlobal.GetTELTANORIcon("icoCREATERAWNOGROUP24"))
                .Images.Add("BYEXTREF", TELTANORGlobal.GetTELTANORIcon("icoFONT24"))
            End With


        End With
    End Sub

    ''' <summary>
    ''' Queues four master-file tables and requests them all in one call. The reply comes back
    ''' asynchronously through DoneGettingMF, which sets up and reads the same four tables in the
    ''' same order. main waits on _MasterfilesReceived until that handler finishes.
    ''' </summary>
    Private Sub LoadMasterFiles()
        QSSXDSProxy.ADDMF("PERPAY.DISTRICT", " ")
        QSSXDSProxy.ADDMF("PERPAY.M_PAY_CODE", " ")
        QSSXDSProxy.ADDMF("PERPAY.M_RET_SYSTEM", " ")
        QSSXDSProxy.ADDMF("PERPAY.M_PAY_TYPE", " ")

        QSSXDSProxy.GetRequestedMF(True)
    End Sub

    ''' <summary>
    ''' Splits a pipe-delimited list of QuikPeek column dictionary key names.
    ''' </summary>
    ''' <param name="pDicString">Pipe-delimited list of key names</param>
    ''' <returns>string array of keys, or Nothing when no list is given.</returns>
    ''' <remarks></remarks>
    Private Function GetArrayOfQPColumnDictionaryKeys(ByVal pDicString As String) As String()
        ' For example, "NAME|SSN|DI" gives three keys. A Nothing input returns Nothing rather than
        ' an array, so callers must test for Nothing before indexing.
        If pDicString Is Nothing Then
            Return Nothing
        End If

        Return Split(pDicString, "|")
    End Function

    ''' <summary>
    ''' Runs when the requested master files have arrived. For each of the four tables queued by
    ''' LoadMasterFiles, it rebuilds the criteria dictionary with a KeyFieldsNET list-display spec,
    ''' sets the table up, and reads it into a module-wide dictionary: districts, pay codes,
    ''' retirement systems and pay types. _MasterfilesReceived is set only after all four are read,
    ''' so main never continues with a dictionary still unfilled.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingMF(ByVal sender As System.Object) Handles _XDSCB.DoneGettingMF
        Dim intPercentageDone As Integer
        Dim intReportPartsCount As Integer = 4
        Dim intProgressCounter As Integer = 0
        ' A single criteria dictionary is reused for all four tables, which is why it is cleared
        ' before each one.
        Dim theMasterfileCriteria As New Dictionary(Of String, Object)()

        intPercentageDone = 0
        theMasterfileCriteria.Clear()

        ' The environment code is 2 when the trimmed server data type is "MPE" and 3 otherwise.
        ' IIf returns Object, which is converted to Integer on assignment.
        Dim entEnvironment As Integer = IIf(Trim(_MySocketProxy.ServerDataType) = "MPE", 2, 3)

        theMasterfileCriteria.Add("KeyFieldsNET", QSSXDSProxy.SetListDisplay("No", 1, entEnvironment, "", "", "", 0, 0, "", "", "", 0, 0, "", "", "", 0, 0, "", ""))
        QSSXDSProxy.SetupMF("PERPAY.DISTRICT", "DISTRICT1", theMasterfileCriteria, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _DistrictsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(theMasterfileCriteria, New PERPAY.DISTRICT, _MySocketProxy.ServerDataType)
        intProgressCounter += 1
        ' Progress after each table is (1/4)*100 = 25, then 50, 75 and finally 100.
        intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

        ' Clear is needed because Add would throw on the KeyFieldsNET key left from the previous
        ' table.
        theMasterfileCriteria.Clear()
        theMasterfileCriteria.Add("KeyFieldsNET", QSSXDSProxy.SetListDisplay("No", 1, entEnvironment, "", "", "", 0, 0, "", "", "", 0, 0, "", "", "", 0, 0, "", ""))
        QSSXDSProxy.SetupMF("PERPAY.M_PAY_CODE", "PAYCODE1", theMasterfileCriteria, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _PayCodesDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(theMasterfileCriteria, New PERPAY.M_PAY_CODE, _MySocketProxy.ServerDataType)
        intProgressCounter += 1
        intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

        theMasterfileCriteria.Clear()
        ' The retirement system table is keyed on MrsCode rather than "No". The same name goes
        ' into both the list display spec and SetupMF.
        theMasterfileCriteria.Add("KeyFieldsNET", QSSXDSProxy.SetListDisplay("MrsCode", 1, entEnvironment, "", "", "", 0, 0, "", "", "", 0, 0, "", "", "", 0, 0, "", ""))
        QSSXDSProxy.SetupMF("PERPAY.M_RET_SYSTEM", "RETSYS1", theMasterfileCriteria, "MrsCode", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _RetirementSystemDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(theMasterfileCriteria, New PERPAY.M_RET_SYSTEM, _MySocketProxy.ServerDataType)
        intProgressCounter += 1
        intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

        theMasterfileCriteria.Clear()
        theMasterfileCriteria.Add("keyFieldsNET", QSSXDSProxy.SetListDisplay("CODE", 1, 2, "", "", "", 0, 0, "", "", "", 0, 0, "", "", "", 0, 0, "", ""))
        QSSXDSProxy.SetupMF("PERPAY.M_PAY_TYPE", "CODE1", theMasterfileCriteria, "Code", "Code", "No", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _PayTypeDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(theMasterfileCriteria, New PERPAY.M_PAY_TYPE(Nothing), _MySocketProxy.ServerDataType)
        intProgressCounter += 1
        intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

        ' Setting this flag last releases main's second wait loop. DoEvents then lets that loop
        ' see the change.
        _MasterfilesReceived = True
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Copies every setting into the module-wide Settings fields, each read with a default value.
    ''' The Static looped flag makes only the first call do anything, so later replies are ignored.
    ''' Forms with a variable number of columns first read a column count and then read that many
    ''' indexed width keys, and each count also raises the progress total.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET) Handles _XDSCB.DoneGettingSettings
        Static looped As Boolean = False

        ' This is the starting number of progress steps, and each column-count setting raises it.
        ' For example, a RCA002FormColCount of "3" makes the total 57 and reads the keys
        ' RCA002FormColWidths0 to RCA002FormColWidths2.
        Const SET_COUNT As Integer = 54

        Dim intPercentageDone As Integer
        Dim intReportPartsCount As Integer = SET_COUNT
        Dim intProgressCounter As Integer = 0
        Dim intCount As Integer

        Dim strFolders As String

        intPercentageDone = 0

        If looped = False Then

            ' ApplySettingFormLocSize receives the target field, the setting name, and a default
            ' that CenterLocSize builds from a four-number string.
            ApplySettingFormLocSize(SettingsMainFormLocSize, "MAINFORMLOCSIZE", CenterLocSize("0,0,1041,676"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' SettingValue takes the section, the key and a default, and returns text. Numeric
            ' settings such as these widths are therefore held as strings.
            SettingsMainFormTreeWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormTreeWidth", "319")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColNameWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColNameWidth", "150")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColIDWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColIDWidth", "85")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColGWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColGWidth", "30")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColTYWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColTYWidth", "35")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColSiteWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColSiteWidth", "50")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColBUWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColBUWidth", "35")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColRCWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColRCWidth", "35")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColLGWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColLGWidth", "35")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColTerminatedWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColTerminatedWidth", "100")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormGridColWorkPhoneWidth = QSSXDSProxy.SettingValue("GENERAL", "MainFormGridColWorkPhoneWidth", "130")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormLocSize(SettingsRCA002FormLocSize, "RCA002FORMLOCSIZE", CenterLocSize("0,0,906,771"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsRCA002FormColCount = QSSXDSProxy.SettingValue("GENERAL", "RCA002FormColCount", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' CInt throws on a count that is not numeric, because nothing guards these
            ' conversions. EmpSearchDefIdx, further down, uses TryParse instead.
            intReportPartsCount += CInt(SettingsRCA002FormColCount)

            ' A count of "0" gives ReDim to -1, which is an empty array, and the loop below then
            ' runs no times.
            ReDim SettingsRCA002FormColWidths(CInt(SettingsRCA002FormColCount) - 1)
            For intCount = 0 To CInt(SettingsRCA002FormColCount) - 1
                SettingsRCA002FormColWidths(intCount) = QSSXDSProxy.SettingValue("GENERAL", "RCA002FormColWidths" & intCount.ToString, "0")
                intProgressCounter += 1
                intPercentageDone = (intProgressCounter / intReportPartsCount) * 100
            Next

            ApplySettingFormLocSize(SettingsSTRSLocSize, "STRSFORMLOCSIZE", CenterLocSize("0,0,1074,568"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100


            SettingsSTRSFormColCount = QSSXDSProxy.SettingValue("GENERAL", "STRSFormColCount", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' STRS, PERS, CARTAI and XMLDownload column widths follow the same pattern: they grow
            ' the total by their count and read Name0 to Name(count-1).
            intReportPartsCount += CInt(SettingsSTRSFormColCount)

            ReDim SettingsSTRSFormColWidths(CInt(SettingsSTRSFormColCount) - 1)
            For intCount = 0 To CInt(SettingsSTRSFormColCount) - 1
                SettingsSTRSFormColWidths(intCount) = QSSXDSProxy.SettingValue("GENERAL", "STRSFormColWidths" & intCount.ToString, "0")
                intProgressCounter += 1
                intPercentageDone = (intProgressCounter / intReportPartsCount) * 100
            Next


            ApplySettingFormLocSize(SettingsPERSLocSize, "PERSFORMLOCSIZE", CenterLocSize("0,0,1074,568"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100


            SettingsPERSFormColCount = QSSXDSProxy.SettingValue("GENERAL", "PERSFormColCount", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            intReportPartsCount += CInt(SettingsPERSFormColCount)

            ReDim SettingsPERSFormColWidths(CInt(SettingsPERSFormColCount) - 1)
            For intCount = 0 To CInt(SettingsPERSFormColCount) - 1
                SettingsPERSFormColWidths(intCount) = QSSXDSProxy.SettingValue("GENERAL", "PERSFormColWidths" & intCount.ToString, "0")
                intProgressCounter += 1
                intPercentageDone = (intProgressCounter / intReportPartsCount) * 100
            Next


            ApplySettingFormLocSize(SettingsRecentJobsFormLocSize, "RecentJobsFORMLOCSIZE", CenterLocSize("0,0,565,300"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100


            ' The recent jobs column widths and positions are single strings, not one setting per
            ' column, so they do not add to the progress total.
            SettingsRecentJobsFormColWidths = QSSXDSProxy.SettingValue("GENERAL", "RecentJobsFormColWidths", "")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsRecentJobsFormColPositions = QSSXDSProxy.SettingValue("GENERAL", "RecentJobsFormColPositions", "300")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' The ten advanced search names all default to Nothing rather than an empty string.
            SettingsAdvancedSearch1XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx1", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch2XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx2", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch3XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx3", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch4XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx4", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch5XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx5", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch6XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx6", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch7XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx7", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch8XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx8", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch9XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx9", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAdvancedSearch10XName = QSSXDSProxy.SettingValue("GENERAL", "ADVSEARCHNAMx10", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' These saved byte counts arrive as strings with a default of "0".
            SettingsAppSettingsManagerSavedBytesCountU = QSSXDSProxy.SettingValue("GENERAL", "ALLSETTINGSLENGTH_U", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsRecentlyViewedEmployeesManagerSavedBytesCount = QSSXDSProxy.SettingValue("GENERAL", "RECENTLYVIEWEDLENGTH", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsNumberOfRecentlyViewedEmployees = QSSXDSProxy.SettingValue("GENERAL", "NoOfRecentlyViewedEmployees", "10")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' The default is the text produced by True.ToString.
            SettingsSaveEmployeeHistoryList = QSSXDSProxy.SettingValue("GENERAL", "SaveEmployeeHistoryList", True.ToString)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsPERSorSTRSSORTMODE = QSSXDSProxy.SettingValue("GENERAL", "PERSorSTRSSORTMODE", "DN")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormLocSize(SettingsCARTAIFormLocSize, "CARTAIFORMLOCSIZE", CenterLocSize("0,0,799,555"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsCARTAIFormColCount = QSSXDSProxy.SettingValue("GENERAL", "CARTAIFormColCount", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            intReportPartsCount += CInt(SettingsCARTAIFormColCount)

            ReDim SettingsCARTAIFormColWidths(CInt(SettingsCARTAIFormColCount) - 1)
            For intCount = 0 To CInt(SettingsCARTAIFormColCount) - 1
                SettingsCARTAIFormColWidths(intCount) = QSSXDSProxy.SettingValue("GENERAL", "CARTAIFormColWidths" & intCount.ToString, "0")
                intProgressCounter += 1
                intPercentageDone = (intProgressCounter / intReportPartsCount) * 100
            Next

            ApplySettingFormLocSize(SettingsSTRSLOADFormLocSize, "STRSLOADFORMLOCSIZE", CenterLocSize("0,0,661,555"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormLocSize(SettingsPERSLOADFormLocSize, "PERSLOADFORMLOCSIZE", CenterLocSize("0,0,661,555"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormLocSize(SettingsTRANSCTLFormLocSize, "TRANSCTLFORMLOCSIZE", CenterLocSize("0,0,684,372"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormLocSize(SettingsTRANSCTLALLFormLocSize, "TRANSCTLALLFORMLOCSIZE", CenterLocSize("0,0,845,628"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormColumnWidths(SettingsTRANSCTLALLFormColWidths, "TRANSCTLALLFORMCOLWIDTHS")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ApplySettingFormLocSize(SettingsXMLDownloadFormLocSize, "XMLDownloadFORMLOCSIZE", CenterLocSize("0,0,908,592"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsXMLDownloadFormColCount = QSSXDSProxy.SettingValue("GENERAL", "XMLDownloadFormColCount", "0")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            intReportPartsCount += CInt(SettingsXMLDownloadFormColCount)

            ReDim SettingsXMLDownloadFormColWidths(CInt(SettingsXMLDownloadFormColCount) - 1)
            For intCount = 0 To CInt(SettingsXMLDownloadFormColCount) - 1
                SettingsXMLDownloadFormColWidths(intCount) = QSSXDSProxy.SettingValue("GENERAL", "XMLDownloadFormColWidths" & intCount.ToString, "0")
                intProgressCounter += 1
                intPercentageDone = (intProgressCounter / intReportPartsCount) * 100
            Next

            ApplySettingFormLocSize(SettingsXMLDownloadFileFormLocSize, "XMLDownloadFileFORMLOCSIZE", CenterLocSize("0,0,552,296"))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' Boolean.Parse accepts only "True" or "False", in any case, and throws on any other
            ' text. CBool on the next setting also accepts numeric text such as "0".
            SettingsAutoHighlightRequiredFields = Boolean.Parse(QSSXDSProxy.SettingValue("GENERAL", "highlightrequiredfields", False.ToString))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsAddToGrid = CBool(QSSXDSProxy.SettingValue("GENERAL", "ADDTOGRID", CStr(False)))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsSortChronologically = Boolean.Parse(QSSXDSProxy.SettingValue("GENERAL", "SortChronologically", False.ToString))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsFocusOnSearchPanel = Boolean.Parse(QSSXDSProxy.SettingValue("GENERAL", "FocusOnSearchPanel", False.ToString))
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsMainFormTreeHotKeys = QSSXDSProxy.SettingValue("GENERAL", "MAINFORMTREEHOTKEYS", Nothing)
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            Dim intVal As Integer = 0
            ' TryParse sets intVal to 0 when the text is not a number, so a bad value selects tab
            ' index 0.
            Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "EmpSearchDefIdx", "0"), intVal)
            SettingsEmployeeSearchDefaultTabIndex = intVal
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            SettingsRCA341DownloadFolder = QSSXDSProxy.SettingValue("GENERAL", "RCA341DownloadFolder", "")
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            ' intVal is reused here and again falls back to 0 on text that is not a number.
            Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "RCA341DownloadFoldersCount", "0"), intVal)
            SettingsRCA341DownloadFoldersCount = intVal
            intProgressCounter += 1
            intPercentageDone = (intProgressCounter / intReportPartsCount) * 100

            intReportPartsCount += SettingsRCA341DownloadFoldersCount

            ' A count of 0 gives an empty array, and the loop below then runs no times.
            ReDim SettingsRCA341DownloadFolders(SettingsRCA341DownloadFoldersCount - 1)
            For intCount = 0 To SettingsRCA341DownloadFoldersCount - 1
                strFolders = QSSXDSProxy.SettingValue("GENERAL", "RCA341DownloadFolders" & intCount.ToString, "")
                ' Empty folder entries are skipped. Their slot stays Nothing and the progress
                ' counter is not advanced for them, so three folders with one blank leave one
                ' Nothing slot.
                If strFolders = "" Then Continue For
                SettingsRCA341DownloadFolders(intCount) = strFolders
                intProgressCounter += 1
                intPercentageDone = (intProgressCounter / intReportPartsCount) * 100
            Next

            ' This releases main's settings wait. looped makes any later call skip the whole body.
            _SettingsReceived = True
            looped = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The main socket callback's command and receive events reach these two handlers, which do
    ''' nothing with them.
    ''' </summary>
    Private Sub _SCB_NotifyProcessCommand(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles _SCB.NotifyProcessCommand
    End Sub

    Private Sub _SCB_NotifyReceiveComplete(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles _SCB.NotifyReceiveComplete
    End Sub

    ''' <summary>
    ''' Handles a launch from the command line. It maps the module name to a link node's
    ''' MasterFileID, checks the node's security flag, and, for employee modules, finds the employee
    ''' from the empid (and optional di) arguments. It then builds one task form and runs it as the
    ''' application's main window. Every failure shows a message and returns without running any
    ''' form.
    ''' </summary>
    Private Sub RunByCommandArg(ByVal modid As String)
        Dim linknodes() As LinkNode

        Dim doOpen As Boolean
        Dim booNeedsEmployee As Boolean
        Dim arrEmpMatch() As Employee.EMP_DATA
        Dim strEmployeeName As String = ""

        Dim mform As Form = Nothing

        ' Employee ID (ext ref/ssn) is used to find employee
        Dim empid As String = ""  ' should end up 6-char ext ref or 9-char ssn

        Dim strMasterFileID As String = ""
        Dim strTaskName As String = ""

        ' modid must split on single spaces into exactly two tokens, such as "X CARTRM". "X
        ' CARTRM", with two spaces, gives three tokens and is rejected. Only the second token is
        ' used.
        Dim ssa() As String = Split(modid, " ")
        If ssa.Length <> 2 Then
            MessageBox.Show("Unexpected Module ID format in command line", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Exit Sub
        End If

        Dim strModuleName As String = ssa(1).Trim.ToUpper

        Select Case Trim(strModuleName).ToUpper

            ' This case is reached by a value such as "X " whose second token is empty. It returns
            ' without any message.
            Case ""
                Exit Sub

            ' This first pass maps the module name to a MasterFileID and a task name. It also
            ' marks the modules that need an employee: CARTRM, CARTRP, CARTRS, CARTMP, CARTAI and
            ' CARTPI.
            Case "CARTRM"
                strMasterFileID = "OP01"
                strTaskName = "Retirement Master"
                booNeedsEmployee = True
            Case "CARTRP"
                strMasterFileID = "OP02"
                strTaskName = "PERS Data"
                booNeedsEmployee = True
            Case "CARTRS"
                strMasterFileID = "OP03"
                strTaskName = "STRS Data"
                booNeedsEmployee = True
            Case "CARTPCS"
                strMasterFileID = "OP08"
                strTaskName = "STRS Reporting Period Control"
            Case "CARTPCP"
                strMasterFileID = "OP09"
                strTaskName = "PERS Reporting Period Control"
            Case "CARTLDS"
                strMasterFileID = "OP14"
                strTaskName = "Load STRS Transactions from Payroll"
            Case "CARTLDP"
                strMasterFileID = "OP15"
                strTaskName = "Load PERS Transactions from Payroll"
            Case "CARTPLS"
                strMasterFileID = "OP10"
                strTaskName = "STRS Pre-List Report"
            Case "CARTFLS"
                strMasterFileID = "OP11"
                strTaskName = "STRS Final Report / Data File"
            Case "CARTPLP"
                strMasterFileID = "OP12"
                strTaskName = "PERS Pre-List Report"
            Case "CARTFLP"
                strMasterFileID = "OP13"
                strTaskName = "PERS Final Report / Data File"
            Case "CARTGEN"
                strMasterFileID = "OPR5"
                strTaskName = "Test Generic Launcher"
            Case "CARTMR87"
                strMasterFileID = "OP26"
                strTaskName = "MR87 Transactions"
            Case "CARTCTL"
                strMasterFileID = "OP04"
                strTaskName = "Retirement Controls"
            Case "CARTCO"
                strMasterFileID = "OP05"
                strTaskName = "Comments"
            Case "CARTSUB"
                strMasterFileID = "OP06"
                strTaskName = "Substitute Transactions"
            Case "CARTACC"
                strMasterFileID = "OP07"
                strTaskName = "Accumulator Transactions"
            Case "RCA820"
                strMasterFileID = "OP16"
                strTaskName = "Load STRS data from STRS Official Tape"
            Case "RCA825"
                strMasterFileID = "OP17"
                strTaskName = "Load PERS data from PERS Official Tape"
            Case "RCA610"
                strMasterFileID = "OP18"
                strTaskName = "Employee Comment List"
            Case "RCA620"
                strMasterFileID = "OP19"
                strTaskName = "Employee Control Data List"
            Case "RCA630"
                strMasterFileID = "OP20"
                strTaskName = "Employees Missing from Control File List"
            Case "RCA640"
                strMasterFileID = "OP21"
                strTaskName = "Employee Accumulator List"
            Case "RCA650"
                strMasterFileID = "OP22"
                strTaskName = "Employee Substitute Data List"
            Case "RCA660"
                strMasterFileID = "OP23"
                strTaskName = "STRS History Report"
            Case "RCA670"
                strMasterFileID = "OP24"
                strTaskName = "PERS History Report"
            Case "RCA680"
                strMasterFileID = "OP27"
                strTaskName = "MR87 Transaction Report"
            Case "RCA681"
                strMasterFileID = "OP28"
                strTaskName = "MR87 Final Report and Tape"
            Case "RCA710"
                strMasterFileID = "OP30"
                strTaskName = "Initialize Employee Accumulators"
            Case "RCA730"
                strMasterFileID = "OP29"
                strTaskName = "Purge Reported MR87 Transactions"
            Case "RCA740"
                strMasterFileID = "OP31"
                strTaskName = "Year End Retirement Control Data Rollover"
            Case "RCA810"
                strMasterFileID = "OP25"
                strTaskName = "Sample H.S. pre-Payroll Retirement Excp Report"
            Case "RCA900"
                strMasterFileID = "OP32"
                strTaskName = "Create RETSYS CONTROL Records from Payroll"
            Case "CARTIFS"
                strMasterFileID = "OP33"
                strTaskName = "STRS Interim Final Report / Data File"
            Case "CARTIFP"
                strMasterFileID = "OP34"
                strTaskName = "PERS Interim Final Report / Data File"
            Case "CARTMP"
                strMasterFileID = "OP35"
                strTaskName = "Retirement Master (my|CalPERS)"
                booNeedsEmployee = True
            Case "CARTAI"
                strMasterFileID = "OP36"
                strTaskName = "Appointment ID (my|CalPERS)"
                booNeedsEmployee = True
            Case "CARTPI"
                strMasterFileID = "OP37"
                strTaskName = "Employee PERS ID (my|CalPERS)"
                booNeedsEmployee = True
            Case "CARTPW"
                strMasterFileID = "OP38"
                strTaskName = "Retireee Work HRS (my|CalPERS) (CARTPW)"
            Case "CARTFXP"
                strMasterFileID = "OP39"
                strTaskName = "PERS Final Report / Data File (for my|CalPERS) (CARTFXP)"
            Case "CARTXX"
                strMasterFileID = "OP40"
                strTaskName = "PERS Create my|CalPERS XML from PERS Data File (CARTXX)"
            Case "CARTXDP"
                strMasterFileID = "OP41"
                strTaskName = "PERS Download Test/Live my|CalPERS XML File (CARTXDP)"
            Case Else
                ' Any name not listed above ends the launch at this point, before any server call
                ' for link nodes is made.
                MessageBox.Show("Command line argument references an unknown Module " & strModuleName, TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Exit Sub
        End Select
        ' All link nodes are fetched from the server. The first node whose trimmed MasterFileID
        ' equals the mapped ID is used, so a stored "OP02 " matches CARTRP.
        linknodes = LinkNode.RetrieveAll(_MySocketProxy)

        'will be assigned the appropriate LinkNode once we search through the linknode array
        Dim lnode As LinkNode = Nothing

        Dim tempLinknode As LinkNode
        For Each tempLinknode In linknodes
            If Trim(tempLinknode.MasterFileID) = strMasterFileID Then
                lnode = tempLinknode
                Exit For
            End If
        Next
        ' No matching node means there is nothing to give the form, so the launch stops with a
        ' message naming the ID.
        If lnode Is Nothing Then
            MessageBox.Show("Masterfile for " & strMasterFileID & " not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Exit Sub
        End If

        'Set lnode security flag
        SetLinkNodeSecFlag(lnode)

        ' "X" blocks the launch. "R" and "W" both carry on, and the node keeps its flag when it is
        ' handed to the form.
        If lnode.SecurityFlag = "X" Then
            MessageBox.Show("Access to module " + strModuleName + " is not allowed", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Exit Sub
        End If

        ' Modules that need no employee jump straight to form selection with doOpen still False.
        ' Only the employee modules check doOpen.
        If booNeedsEmployee = False Then GoTo Openform

        ' An employee module cannot run without the empid key on the command line.
        If TELTANORGlobal.CmdLineDictionary.ContainsKey("empid") = False Then
            MessageBox.Show("Required employee ID not supplied on the command line", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Exit Sub
        End If
        empid = TELTANORGlobal.CmdLineDictionary.Item("empid")

        ' The search structure will just match whatever is passed in
        Dim EmployeeParam As New Employee.EMPLOYEE_SEARCH_SPEC
        EmployeeParam.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees ' All

        ' The length picks the search type. Six characters (EMP_EXT_REF_LEN) searches by external
        ' reference and nine by SSN. Any other length leaves SearchCategory at its default value.
        If empid.Length = EMP_EXT_REF_LEN Then
            EmployeeParam.SearchCategory = Employee.EMP_SEARCH_CATEGORY.SearchByExternalReference
        ElseIf empid.Length = 9 Then
            EmployeeParam.SearchCategory = Employee.EMP_SEARCH_CATEGORY.SearchBySSN
        End If

        'locate employee now
        If TELTANORGlobal.CmdLineDictionary.ContainsKey("di") Then
            ' The district comes from the di argument when it is given, and from the user's own
            ' district otherwise.
            EmployeeParam.District = TELTANORGlobal.CmdLineDictionary.Item("di")
        Else
            EmployeeParam.District = TELTANORClass.UserDiNo
        End If
        EmployeeParam.FiscalYear = TELTANORClass.UserYear
        ' The value is padded with spaces to 40 characters, so "123456" becomes "123456" followed
        ' by 34 spaces.
        EmployeeParam.Value = empid.PadRight(40)
        EmployeeParam.SearchType = Employee.EMP_SEARCH_TYPE.Simple
        ' The fiscal year is always the user's, and both active and terminated employees match.
        EmployeeParam.TermFlag = Employee.EMP_TERM_FLAG.Both ' Search active/terminated in same district

        arrEmpMatch = Employee.Search(_MySocketProxy, EmployeeParam)
        ' Only the first match is used, and only if its District is set. A Nothing result, an
        ' empty array, or a first match without a District leaves doOpen False, and the employee
        ' modules then report "Employee not found".
        If arrEmpMatch IsNot Nothing Then
            If arrEmpMatch.Length > 0 Then
                If arrEmpMatch(0).District IsNot Nothing Then
                    doOpen = True

                    strEmployeeName = Employee.getDisplayedName(Employee.FromStructure(arrEmpMatch(0)))
                    ' The matched employee is stored on _mainForm, even though in this path the
                    ' task form is run instead of the main form.
                    _mainForm.SelectedEmployee = arrEmpMatch(0)
                End If
            End If
        End If

' Both paths meet here. Employee modules arrive after the search, and all other modules arrive
' through the GoTo with doOpen False.
Openform:
        Select Case strModuleName
            Case "CARTRM"    'RM - Retirement Master
                If doOpen = False Then
                    MessageBox.Show("Employee not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Exit Sub
                End If
                ' Each case builds a new form, replacing the module-level instance, hands it the
                ' link node, and makes it mform.
                _RetMasterForm = New frmRetMaster
                _RetMasterForm.MyLinkNode = lnode
                mform = _RetMasterForm
            Case "CARTRP"    'RP - PERS Data
                If doOpen = False Then
                    MessageBox.Show("Employee not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Exit Sub
                End If
                _PERSDataForm = New frmPERSData
                _PERSDataForm.MyLinkNode = lnode
                mform = _PERSDataForm
            Case "CARTRS"    'RS - STRS Data
                If doOpen = False Then
                    MessageBox.Show("Employee not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Exit Sub
                End If
                _STRSDataForm = New frmSTRSData
                _STRSDataForm.MyLinkNode = lnode
                mform = _STRSDataForm
            Case "CARTPCS"    'PCS - STRS Reporting Period Control
                _TransCtlForm = New frmTransCtl
                _TransCtlForm.MyLinkNode = lnode
                mform = _TransCtlForm
                ' Both reporting period control modules share frmTransCtl and mark it loaded. The
                ' module field identifies which kind was launched.
                _TransCtlFormIsLoaded = True
            Case "CARTPCP"    'PCP - PERS Reporting Period Control
                _TransCtlForm = New frmTransCtl
                _TransCtlForm.MyLinkNode = lnode
                mform = _TransCtlForm
                _TransCtlFormIsLoaded = True
            Case "CARTLDS"    'LDS - Load STRS Transactions from Payroll
                _STRSLoadForm = New frmSTRSLoad
                _STRSLoadForm.MyLinkNode = lnode
                mform = _STRSLoadForm
            Case "CARTLDP"    'LDP - Load PERS Transactions from Payroll
                _PERSLoadForm = New frmPERSLoad
                _PERSLoadForm.MyLinkNode = lnode
                mform = _PERSLoadForm
            Case "CARTPLS"    'PLS - STRS Pre-List Report
                _PrelistFinalForm = New frmPERSSTRSPreListandFinal
                ' One form type serves six modules. LaunchType selects STRS or PERS, and prelist,
                ' final or interim final.
                _PrelistFinalForm.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.STRS_PRELIST
                _PrelistFinalForm.MyLinkNode = lnode
                mform = _PrelistFinalForm
            Case "CARTFLS"    'FLS - STRS Final Report / Data File
                _PrelistFinalForm = New frmPERSSTRSPreListandFinal
                _PrelistFinalForm.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.STRS_FINAL
                _PrelistFinalForm.MyLinkNode = lnode
                mform = _PrelistFinalForm
            Case "CARTPLP"    'PLP - PERS Pre-List Report
                _PrelistFinalForm = New frmPERSSTRSPreListandFinal
                _PrelistFinalForm.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.PERS_PRELIST
                _PrelistFinalForm.MyLinkNode = lnode
                mform = _PrelistFinalForm
            Case "CARTFLP"    'FLP - PERS Final Report / Data File
                _PrelistFinalForm = New frmPERSSTRSPreListandFinal
                _PrelistFinalForm.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.PERS_FINAL
                _PrelistFinalForm.MyLinkNode = lnode
                mform = _PrelistFinalForm
            Case "CARTIFS"    'IFS - STRS Interim Final Report / Data File
                _PrelistFinalForm = New frmPERSSTRSPreListandFinal
                _PrelistFinalForm.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.STRS_INTERIM_FINAL
                _PrelistFinalForm.MyLinkNode = lnode
                mform = _PrelistFinalForm
            Case "CARTIFP"    'IFP - PERS Interim Final Report / Data File
                _PrelistFinalForm = New frmPERSSTRSPreListandFinal
                _PrelistFinalForm.LaunchType = frmPERSSTRSPreListandFinal.eLaunchType.PERS_INTERIM_FINAL
                _PrelistFinalForm.MyLinkNode = lnode
                mform = _PrelistFinalForm
            Case "CARTGEN"    'GEN - Test generic PRL100 launcher
                _ReportForm = New frmReport
                _ReportForm.MyLinkNode = lnode
                ' The generic launcher reuses frmReport with the fixed selection "pcl100".
                _ReportForm.ReportSelection = "pcl100"
                mform = _ReportForm
            Case "CARTMR87"    'MR87 - MR87 Transactions
                ' The five unimplemented modules show a message and return without a form, so main
                ' has nothing left to run and returns.
                MsgBox("This function is not implemented", MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
                Exit Sub
            Case "CARTCTL" 'Retirement Controls
                MsgBox("This function is not implemented", MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
                Exit Sub
            Case "CARTCO" 'Comments
                MsgBox("This function is not implemented", MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
                Exit Sub
            Case "CARTSUB" 'Substitute Transactions
                MsgBox("This function is not implemented", MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
                Exit Sub
            Case "CARTACC" 'Accumulator Transactions
                MsgBox("This function is not implemented", MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
                Exit Sub
            Case "RCA820" 'Copy STRS-OT to UDB and Load STRS Data
                ' Report forms receive a lower-case ReportSelection that matches their module
                ' name.
                _RCA820form = New frmRCA820
                _RCA820form.ReportSelection = "rca820"
                mform = _RCA820form
                _RCA820form.MyLinkNode = lnode
            Case "RCA825" 'Copy PERS-OT File to UDB and Load
                _RCA825form = New frmRCA825
                _RCA825form.ReportSelection = "rca825"
                mform = _RCA825form
                _RCA825form.MyLinkNode = lnode
            Case "RCA610" 'RCA610 Comment List
                _RCA610form = New frmEmployeeCommentList_RCA610
                _RCA610form.ReportSelection = "rca610"
                mform = _RCA610form
                _RCA610form.MyLinkNode = lnode
            Case "RCA620" 'RCA620 Employee Ctrl Dta List
                _RCA620form = New frmEmployeeControlList_RCA620
                _RCA620form.ReportSelection = "rca620"
                mform = _RCA620form
                _RCA620form.MyLinkNode = lnode
            Case "RCA630" 'RCA630 Employees Missing From Ctrl List
                _RCA630form = New frmRCA630
                _RCA630form.ReportSelection = "rca630"
                mform = _RCA630form
                _RCA630form.MyLinkNode = lnode
            Case "RCA640" 'RCA640 Employee Accumulator List
                _RCA640form = New frmRCA640
                _RCA640form.ReportSelection = "rca640"
                mform = _RCA640form
                _RCA640form.MyLinkNode = lnode
            Case "RCA650" 'RCA650 Employee Substitute Data List
                _RCA650form = New frmRCA650
                _RCA650form.ReportSelection = "rca650"
                mform = _RCA650form
                _RCA650form.MyLinkNode = lnode
            Case "RCA660" 'RCA660 Strs History
                _RCA660form = New frmRCA660
                _RCA660form.ReportSelection = "rca660"
                mform = _RCA660form
                _RCA660form.MyLinkNode = lnode

            Case "RCA670" 'RCA670 Pers History
                _RCA670form = New frmRCA670
                _RCA670form.ReportSelection = "rca670"
                mform = _RCA670form
                _RCA670form.MyLinkNode = lnode

            Case "RCA680" 'RCA680 MR87 Trans
                _RCA680form = New frmRCA680
                _RCA680form.ReportSelection = "rca680"
                mform = _RCA680form
                _RCA680form.MyLinkNode = lnode
            Case "RCA681" 'RCA681 MR87 Final Rpt and Tapes
                _RCA681form = New frmRCA681
                _RCA681form.ReportSelection = "rca681"
                mform = _RCA681form
                _RCA681form.MyLinkNode = lnode
            Case "RCA710" 'RCA710 Init Employee Accumulators
                _RCA710form = New frmRCA710
                _RCA710form.ReportSelection = "rca710"
                mform = _RCA710form
                _RCA710form.MyLinkNode = lnode
            Case "RCA730" 'RCA730 Purge reported MR87 Trans
                _RCA730form = New frmRCA730
                _RCA730form.ReportSelection = "rca730"
                mform = _RCA730form
                _RCA730form.MyLinkNode = lnode
            Case "RCA740" 'RCA740 Year End Ctrl Rollover
                _RCA740form = New frmRCA740
                _RCA740form.ReportSelection = "rca740"
                mform = _RCA740form
                _RCA740form.MyLinkNode = lnode
            Case "RCA810" 'RCA810 (ext ref into ssn format)
                _RCA810form = New frmRCA810
                _RCA810form.ReportSelection = "rca810"
                mform = _RCA810form
                _RCA810form.MyLinkNode = lnode
            Case "RCA900"
                _RCA900form = New frmRCA900
                _RCA900form.ReportSelection = "rca900"
                mform = _RCA900form
                _RCA900form.MyLinkNode = lnode

            Case "CARTMP" 'Retirement Master (my|CalPERS)
                If doOpen = False Then
                    MessageBox.Show("Employee not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Exit Sub
                End If
                ' The three employee modules below check doOpen in the same way as CARTRM, CARTRP
                ' and CARTRS before building their forms.
                _RCA002form = New frmRCA002
                mform = _RCA002form
                _RCA002form.MyLinkNode = lnode

            Case "CARTAI" 'Appointment ID (my|CalPERS)
                If doOpen = False Then
                    MessageBox.Show("Employee not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Exit Sub
                End If
                _CARTAIform = New frmCARTAI
                mform = _CARTAIform
                _CARTAIform.MyLinkNode = lnode

            Case "CARTPI" 'Employee PERS ID (my|CalPERS)
                If doOpen = False Then
                    MessageBox.Show("Employee not found", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Exit Sub
                End If
                _CARTPIform = New frmCARTPI
                mform = _CARTPIform
                _CARTPIform.MyLinkNode = lnode

            ' CARTPW and CARTFXP pass the security and link node checks but set no form, so the
            ' mform check below ends the call.
            Case "CARTPW" 'Retireee Work HRS (my|CalPERS)

            Case "CARTFXP"  'PERS Final Report / Data File (for my|CalPERS)

            Case "CARTXX"  'PERS Create my|CalPERS XML from PERS Data File
                _RCA340form = New frmRCA340
                mform = _RCA340form
                _RCA340form.MyLinkNode = lnode

            Case "CARTXDP"
                'same as rca341
                _RCA341form = New frmXMLDownload
                mform = _RCA341form
                _RCA341form.MyLinkNode = lnode
            Case Else
                ' This cannot be reached with a name the first pass accepted, because every
                ' accepted name has a case here.
                Exit Sub
        End Select

        If mform Is Nothing Then
            Exit Sub
        End If

        ' Runs the chosen form as the application's main window, and the process lasts as long as
        ' that form. _mainForm is not shown in this path.
        Application.Run(mform)
    End Sub

    ''' <summary>
    ''' Sets LN.SecurityFlag to "R", "W" or "X" from the server's access flag for the node's module
    ''' or task. ByRef makes the assignment reach the caller's lnode whether LinkNode is a class or
    ''' a structure.
    ''' </summary>
    Private Sub SetLinkNodeSecFlag(ByRef LN As LinkNode)
        Dim strSecUserFlag, strAllowableSecurityFlag As String
        Dim sSecurity As String
        strSecUserFlag = Trim(LN.ModuleOrTaskFlag)

        ' An empty ModuleOrTaskFlag returns without touching SecurityFlag, so the node keeps
        ' whatever flag it already had.
        Select Case strSecUserFlag
            Case ""
                Exit Sub
            Case Else 'it's an M or a T
                strAllowableSecurityFlag = Trim(LN.ModuleOrTaskName)
        End Select

        sSecurity = ""
        ' Security for the module or task name is requested and then retrieved, in the same order
        ' main uses for HRCART, before the access flag is read.
        QSSXDSProxy.SecurityRequestForModule("QPERSONNEL", strAllowableSecurityFlag)
        QSSXDSProxy.SecurityRetrieveForModule("QPERSONNEL", strAllowableSecurityFlag, False, True)

        ' "M" looks up access by module name and "T" by task name. Any other non-empty flag leaves
        ' sSecurity empty, which ends as "X".
        If strSecUserFlag = "M" Then
            sSecurity = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", strAllowableSecurityFlag, "", True)
        ElseIf strSecUserFlag = "T" Then
            sSecurity = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", "", strAllowableSecurityFlag, True)
        End If

        ' Examples: module access "W" with a global flag of "R" ends as "R"; "W" with a global
        ' flag of "W" stays "W"; anything other than "R" or "W" becomes "X".
        Select Case sSecurity
            Case "R"
                LN.SecurityFlag = "R"
            Case "W"
                'we need to make sure user's global write flag is writable!
                If __GlobalSecurityFlag <> "W" Then
                    LN.SecurityFlag = "R"
                Else
                    LN.SecurityFlag = "W"
                End If
            Case Else 'x
                LN.SecurityFlag = "X"
        End Select

    End Sub
    ''' <summary>
    ''' The job menu socket's error events reach this handler and are ignored.
    ''' </summary>
    Private Sub _HRSCB_NotifyErrorInfo(ByVal sender As System.Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String) Handles _SCBJobMenu.NotifyErrorInfo
    End Sub

    ''' <summary>
    ''' Command events from the job menu socket are accepted here and ignored.
    ''' </summary>
    Private Sub _HRSCB_NotifyProcessCommand(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles _SCBJobMenu.NotifyProcessCommand
    End Sub

    Private Sub _HRSCB_NotifyReceiveComplete(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles _SCBJobMenu.NotifyReceiveComplete
        'Do not handle here. Receive handling happens in the specific function
        Exit Sub
    End Sub

    ''' <summary>
    ''' Timeouts on the job menu socket are ignored here, so nothing in this module reacts to them.
    ''' </summary>
    Private Sub _HRSCB_NotifyServerTimeout(ByVal sender As System.Object) Handles _SCBJobMenu.NotifyServerTimeout
    End Sub
End Module
