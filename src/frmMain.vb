' Holds the state of the application's main window, a Windows Forms form marked as
' designer-generated that also implements ITerminator. Its controls sit in WithEvents fields so
' handler methods can bind to their events. The remaining fields keep search results, the selected
' employee, tree nodes picked for favourites and macros, hotkey and status-strip helpers, and
' Boolean flags for the form's processing state. Object fields start as Nothing and Boolean fields
' as False until assigned, so code that reads them must handle those defaults. Option Explicit On
' requires every variable to be declared before use.
Option Explicit On

#Region "Imports"
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.NavShortCuts
Imports TELTANORSystem.TELTANORNetDatabases
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls directly. WithEvents lets
    ''' methods declared with Handles subscribe to their events, and assigning a new object to one
    ''' of these fields moves those subscriptions from the old object to the new one.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents treeMain As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents imgTree As System.Windows.Forms.ImageList
    Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
    Friend WithEvents imgOther As System.Windows.Forms.ImageList
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearSettings As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, ToolStripMenuItem1 is a ToolStripSeparator and not a clickable menu item,
    ''' so go by the declared type when working with it.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents chkTerminated As System.Windows.Forms.CheckBox
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSSNCaption As System.Windows.Forms.Label
    Friend WithEvents lblExtRefCaption As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A combo box from TELTANORSystem.GUI.Controls rather than the standard Windows Forms
    ''' ComboBox, so its behaviour follows that library's control.
    ''' </summary>
    Friend WithEvents cboDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsmMultiSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEnableFavourites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsAddToFav As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmAddToFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsFavourites As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmMoveFavouriteToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRemoveFromFavourites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMacros As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmMacrosMoveToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosMoveToBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosRemoveFromMacros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosClearMacros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddToMacro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacroSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmNewMacro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTEST1 As TELTANORSystem.GUI.Controls.TELTANORCommandButton
    Friend WithEvents grdResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    ''' <summary>
    ''' The three grid columns are fields, so code can refer to them directly instead of looking
    ''' them up by index or by name string.
    ''' </summary>
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSSN As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tpExtRef As System.Windows.Forms.TabPage
    Friend WithEvents txtExtRef As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tpName As System.Windows.Forms.TabPage
    Friend WithEvents lnkEmpSearchHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents tpID As System.Windows.Forms.TabPage
    Friend WithEvents txtID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtIDType As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsmDefSearch As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Four numbered default-search items run from 0 to 3, the same range as the TAB_ constants
    ''' further down.
    ''' </summary>
    Friend WithEvents tsmDefSearch0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDefSearch1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDefSearch2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDefSearch3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSortChronologically As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSearchByID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGoToCurrSearchField As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEmpSearchHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseAllWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNonEmployeeWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHelp_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHelp_MTUS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeveloper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPERSDataX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CARDLXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmTurnOnServerCallLogging As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewServerCallLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteServerCallLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' These three items use the short type name ToolStripMenuItem, which resolves only while
    ''' System.Windows.Forms is in scope for this file. They are the same type as the fully
    ''' qualified menu items above.
    ''' </summary>
    Friend WithEvents tsmTurnOnStatusLogging As ToolStripMenuItem
    Friend WithEvents tsmViewStatusLog As ToolStripMenuItem
    Friend WithEvents tsmDeleteStatusLog As ToolStripMenuItem

#Region "Constants"
    ''' <summary>
    ''' Fixed user-facing message texts. Because they are Const, their values are embedded at each
    ''' use. STR_SUBSEMPASKIMPORT is worded as a yes/no question, while the other two are plain
    ''' statements.
    ''' </summary>
    Private Const STR_DISTNOACCESS As String = "Your security settings do not allow you to work with this employee's data"
    Private Const STR_SUBSEMPASKIMPORT As String = "This employee belongs to the substitute employee pool and must be imported in order to be worked on.Do you want to import this substitute employee at this time?"
    Private Const STR_SUBSNOACCESS As String = "Your security settings do not allow you to view this substitute employee's data"
#End Region

#Region "Variables"

    'DESCRIPTION:   Used in clearing the highlighting from non-selected nodes   
    'UPDATES:       None
    Friend LastNode As System.Windows.Forms.TreeNode

    'DESCRIPTION:   NOrmal 0 = not encrypted , 1 = encrypted UNICODE
    Private _GETEMXByte11 As String

    'DESCRIPTION:   Keep track of nodes which have been chosen for linking   
    'UPDATES:       None
    Private _LinkNodes() As LinkNode

    'DESCRIPTION:   Array of employees that match search criteria   
    'UPDATES:       None
    Private _Employees() As Employee.EMP_DATA

    'DESCRIPTION:   Individual employee that user has selected
    'UPDATES:       None
    Private _SelectedEmployee As Employee.EMP_DATA

    'DESCRIPTION:   Current position in _Employees array   
    'UPDATES:       None

    '------------------------------------
    '   Variables for color mode
    '------------------------------------

    ' DESCRIPTION:  current node text
    Private _CurrNodeText As String

    ' DESCRIPTION:  employee icon
    Private _EmployeeIcon As System.Drawing.Image

    ''' <summary>
    ''' Node to be added to favourites
    ''' </summary>
    ''' <remarks></remarks>
    Private _FavNodeToBeAdded As TreeNode

    ''' <summary>
    ''' 2012-01-13
    ''' Node right-clicked (to be used mostly in treeFavorites)
    ''' </summary>
    ''' <remarks></remarks>
    Private _SelectedFavNode As TreeNode

    ''' <summary>
    ''' Used to hold the current SL link node on MultiSelect 
    ''' </summary>
    ''' <remarks></remarks>
    Private _SpeedLinkNodeToBeAssignedHotkey As TreeNode
    ''' <summary>
    ''' Newly added for users - to create Custom Macros
    ''' Macro to be added to "Macros" node
    ''' </summary>
    ''' <remarks></remarks>
    Private _MacroNodeToBeAdded As TreeNode

    ''' <summary>
    ''' Selected Macro node from the "Macros" list 
    ''' </summary>
    ''' <remarks></remarks>
    Private _SelectedMacroNode As TreeNode

    ''' <summary>
    ''' Holds the employees that are currently displayed in tabs
    ''' </summary>
    ''' <remarks></remarks>
    Private _DisplayedEmployees As Dictionary(Of String, Employee)

    ''' <summary>
    ''' Boolean value to check if the mouse is down and the up event is pending
    ''' </summary>
    ''' <remarks></remarks>
    Private _MouseUpPending As Boolean

    ''' <summary>
    '''Instance of class that holds our dictionary of keycodes
    ''' </summary>
    ''' <remarks></remarks>
    Private _HKM As HotkeyManager

    ''' <summary>
    ''' Represents the currently selected hotkey (in dropdown in the dialog)
    ''' </summary>
    ''' <remarks></remarks>
    Private _SelectedHotKey As KeyCombination

    ' DESCRIPTION:  Status strip & its commands
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    ' DESCRIPTION:  Status strip progress bar
    Private tspProgress As ToolStripProgressBar

    ' DESCRIPTION:  current mode

    ' DESCRIPTION:  Current dataform mode (enum defined in modGlobal)

    'Instance of the frmEmployeeAdvancedSearchForm
    Private _frmAdvancedSearch As frmEmployeeAdvancedSearch
    ''' <summary>
    ''' Two separate advanced search form references. Each stays Nothing until a form is created and
    ''' assigned, so both need a Nothing check before any member is called.
    ''' </summary>
    Private _frmAdvancedSearchEx As frmEmployeeAdvancedSearchEx

    Private _ignoreRecentlyViewedEmployeeComboSelection As Boolean
    ''' <summary>
    ''' An array field stays Nothing, not empty, until it is assigned. Code that loops over its
    ''' bounds must check for Nothing first, or UBound and For Each will fail.
    ''' </summary>
    Private _EmployeeList() As Employee.EMPLOYEE_LIST

    'Populates Recently Viewed Employees Combo-Box
    ''' <summary>
    ''' Nothing until an instance is created. Members can only be called after that.
    ''' </summary>
    Private _myAppSettingsMgr As ApplicationSettingsManager
    ''' <summary>
    ''' Like _myAppSettingsMgr above, this starts as Nothing and its members can only be called once
    ''' an instance has been assigned.
    ''' </summary>
    Private _mySLO As SerializedObjectSaver

    ''' <summary>
    ''' Four byte arrays, each Nothing until assigned. Arrays are reference types, so assigning one
    ''' of these from another array shares the same buffer rather than copying it.
    ''' </summary>
    Private _SaveBytes() As Byte
    Private _SaveBytesG() As Byte
    Private _SaveBytesD() As Byte
    Private _SaveBytesU() As Byte
    Private _GPP2PTG As UserSecurityManager.USERSEC_GPP2TG
    Private _GPP2PDTREC As UserSecurityManager.USERSEC_GPP2PTD_N_REC
    ''' <summary>
    ''' Starts False and stays so until code assigns it.
    ''' </summary>
    Private _CanChangeDistrictSettings As Boolean

    ''' <summary>
    ''' Six Boolean flags, each False when the form is constructed and unchanged until code assigns
    ''' it. They are plain fields with no locking, so they fit reads and writes on the form's UI
    ''' thread.
    ''' </summary>
    Private _FocusOnTxtName As Boolean
    Private _SplitterMoving As Boolean
    Private _IsProcessing As Boolean
    Private _invokedByGridDoubleClick As Boolean
    Private _invokedByDropdownSelection As Boolean
    Private _donotProcessLoadOfMultipleDataforms As Boolean
    ''' <summary>
    ''' Nothing until a help form instance is created and assigned.
    ''' </summary>
    Private _empSearchHelpForm As frmEmpSearchHelp
    ''' <summary>
    ''' Integer constants 0 to 3 name the SSN, external reference, name and ID positions, in that
    ''' order. Because they are Const, every use is fixed at compile time, so changing the order of
    ''' those positions means editing these values.
    ''' </summary>
    Private Const TAB_SSN As Integer = 0
    Private Const TAB_EXTREF As Integer = 1
    Private Const TAB_NAME As Integer = 2
    Private Const TAB_ID As Integer = 3

    ''' <summary>
    ''' This is the only Public field among these variables. Any code holding a frmMain reference,
    ''' including code outside this assembly, can read and write it. It starts False.
    ''' </summary>
    Public _LoadingRecentlyViewedEmployeesManager As Boolean
#End Region

End Class
