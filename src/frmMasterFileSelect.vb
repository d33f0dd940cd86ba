' Declares the designer-side half of a Windows Forms selection form and its state. It holds a menu
' strip and a tool strip, a source list box with Add and Remove buttons, twenty numbered list
' boxes, twenty level labels and a column heading label. The form exposes the ReturnData and
' SetupData events for its handlers and callers to use. Per-instance fields sit beside Shared
' fields, so each Shared field holds one value for every instance of the form. Dispose releases
' the designer component container before the base form tears itself down.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.Common.Constants.EmplMstrConstants
Imports System.Drawing.Printing
Imports TELTANORSystem.Common.CommonNETFunctions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMasterFileSelect
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls, and assigning a new
    ''' object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents tlStrpMnItmClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlStrpBttnReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnSortByAlpha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnSortbyDesc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnPrtScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpMnItmReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmSortByAlpha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmSortByDesc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmPrtScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents qbttnRemove As System.Windows.Forms.Button
    Friend WithEvents qbttnAdd As System.Windows.Forms.Button
    ''' <summary>
    ''' The list boxes are numbered 0 to 19, while the level labels further down are numbered 1 to
    ''' 20, so the two sets are offset by one in their names.
    ''' </summary>
    Friend WithEvents qlstbx9 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx8 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx7 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx6 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx5 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx4 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx3 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx2 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx1 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx0 As System.Windows.Forms.ListBox
    Friend WithEvents qlstBxFrom As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx14 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx13 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx12 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx11 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx10 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx15 As System.Windows.Forms.ListBox
    Friend WithEvents qlblLevel20 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel19 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel17 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel16 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel15 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblColHeading2 As System.Windows.Forms.Label
    Friend WithEvents qlblLevel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlstbx19 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx18 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx17 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx16 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Both events use delegate types defined outside this class, and RaiseEvent on either does
    ''' nothing when no handler is attached.
    ''' </summary>
    Public Event ReturnData As ReturnDataEventHandler
    Public Event SetupData As SetupDataEventHandler

    Private _itemCount As Integer

    ''' <summary>
    ''' The name of the calling form is held per instance, so each open copy of this form keeps its
    ''' own value.
    ''' </summary>
    Private strCallingForm As String
    ''' <summary>
    ''' Shared means one copy for the whole class, so a value set by one instance of this form is
    ''' seen by every other instance, including ones opened later.
    ''' </summary>
    Private Shared strMFType As String
    Private booUseOnlyExistingCodes As Boolean
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private Shared _masterfilesReceived As Boolean

    ''' <summary>
    ''' These seven per-instance flags start as False and stay False until code in the class sets
    ''' them.
    ''' </summary>
    Private booReqPayType As Boolean
    Private booReqPayCode As Boolean
    Private booReqPaySched As Boolean
    Private booReqDedProfile As Boolean
    Private booReqRetSystem As Boolean
    Private booReqClass As Boolean
    Private booReqVolDed As Boolean
    ''' <summary>
    ''' The processing flag and the socket proxy are Shared, so all instances see the same busy
    ''' state and the same proxy object. Clearing or replacing either one from one instance affects
    ''' the others.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _SearchSocket As TELTANORSocketProxy
    Private _currDataTable As DataTable

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' AndAlso skips the container when Dispose runs from the finalizer path, where
            ' disposing is False, and also when no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
