' Sets up the master file selection form: the four-argument constructor forwards to the full one
' with no data table, which builds the designer controls first and then stores the calling form
' and type in lower case, the existing-codes flag, the data table and the sort mode.
Partial Public Class frmMasterFileSelect
    Inherits System.Windows.Forms.Form

    Private WithEvents _XDSCB As New MyXDSCallBack
    ''' <summary>
    ''' VB array bounds are upper indexes, so this and the next array each hold 21 elements, indexes
    ''' 0 to 20.
    ''' </summary>
    Dim arrayEntryFound(20) As Boolean
    Dim arrayEntryValue(20) As String
    Private booSortByCode As Boolean = False
    Private booSortByDesc As Boolean = False
    ''' <summary>
    ''' Holds SortMode.ByCode until a constructor assigns the caller's mode.
    ''' </summary>
    Private _currSortMode As SortMode = SortMode.ByCode
    Sub New(ByVal CallingForm As String, _
            ByVal MFType As String, _
            ByVal UseOnlyExistingCodes As Boolean, _
            ByVal sortMode As SortMode)

        ' Passes Nothing as the data table.
        Me.New(CallingForm, MFType, Nothing, UseOnlyExistingCodes, sortMode)

    End Sub
    ''' <summary>
    ''' Create a Master File Select form
    ''' </summary>
    ''' <param name="CallingForm">The system name of the calling form</param>
    ''' <param name="MFType">The system name of the MasterFile type</param>
    Sub New(ByVal CallingForm As String, _
            ByVal MFType As String, _
            ByVal dataTbl As DataTable, _
            ByVal UseOnlyExistingCodes As Boolean, _
            ByVal sortMode As SortMode)
        InitializeComponent()
        With Me
            booUseOnlyExistingCodes = UseOnlyExistingCodes
            ' Lower-casing means "FrmX" and "frmx" store the same value.
            strCallingForm = LCase(CallingForm)
            strMFType = LCase(MFType)
            .CurrDataTable = dataTbl
            .CurrSortMode = sortMode
        End With

    End Sub
End Class
