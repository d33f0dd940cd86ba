Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSortAction

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still disposes its handle and controls even
        ' if releasing components throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized. So components is released only on an explicit
            ' Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents qlstbx18 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx17 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx16 As System.Windows.Forms.ListBox

#Region " Member Variables "

    Public Event ReturnData As ReturnDataEventHandler
    Public Event SetupData As SetupDataEventHandler
    Public Event SetupDataEX As SetupDataEXEventHandler

    ' Declare variable used to count the number of items in the combobox 
    Private _itemCount As Integer

    ' Declare an array used to put directly entered codes into combo box.
    Private arrayEntryFound(19) As Boolean
    Private arrayEntryValue(19) As String

    Private strCallingForm As String
    ''' <summary>
    ''' Shared, so every open instance of this form reads and writes the same master-file type.
    ''' Opening a second selection window changes the value the first one sees.
    ''' </summary>
    Private Shared strMFType As String
    Private booUseOnlyExistingCodes As Boolean

    ' Store reference to a frmReportForm.  Required for printing.
    Public _frmReport As frmReport

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' Shared, so once set it stays set for later instances of this form in the same application
    ''' domain.
    ''' </summary>
    Private Shared _masterfilesReceived As Boolean

    Private booSortByCode As Boolean
    Private booSortByDesc As Boolean
    Private booReqPayType As Boolean
    Private booReqPayCode As Boolean
    Private booReqPaySched As Boolean
    Private booReqDedProfile As Boolean
    Private booReqRetSystem As Boolean
    Private booReqClass As Boolean
    Private booReqVolDed As Boolean
    ''' <summary>
    ''' Shared, so a processing flag set by one instance is seen by every other instance.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Shared, so all instances of this form use one socket proxy. Replacing or disposing it from
    ''' one form affects the others.
    ''' </summary>
    Private Shared _SearchSocket As TELTANORSocketProxy
    Private _RetSysCodes As String

#End Region
End Class
