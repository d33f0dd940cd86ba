Imports QSSNETBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Data
Imports TELTANORNetDatabases.udtDatas
Imports TELTANORNetDatabases
Imports TELTANORNetDatabases.udtDBValues
Imports TELTANORNetDatabases.udtDBItems
Imports TELTANORSystem

Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

    Private _SSNClass As SSNClass = New SSNClass

    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once for the type, not per window, so the shared PinkChanged event gets a single
    ''' subscription however many forms are opened.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    ' I maintain a count of all instances of the form.
    ' I use this outputting the form ID to the log file
    ' If you are coding a tab page version of this form
    ' increment from 0 when you raise the form (instead of 1)
    ' This takes log file tracking to the instance level
    ' so I can find and match every open and close and their order
    Private Shared _InstanceCount As Integer = 0
    Private _AddAllowed As Boolean = True
    Private _ChangeAllowed As Boolean = True
    Private _DeleteAllowed As Boolean = True
    Private _RetMaster As RetMaster = New RetMaster

    ''' <summary>
    ''' Set this through the property rather than the field so the uncommitted-entry label stays
    ''' visible exactly while the flag is True.
    ''' </summary>
    Private Property IsEntryUncommitted() As Boolean
        Get
            Return _IsEntryUncommitted
        End Get
        Set(ByVal value As Boolean)
            _IsEntryUncommitted = value
            qlUncommittedEntry.Visible = value
        End Set
    End Property

#Region " Begin Close Form Events "

    Private Sub frmCARTAI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any post close code clean up can go here.
        ' Setting Form Level variables Nothing
        ' closing any open files, or other IO that
        ' was not previously closed in the BeforeClose
        ' event.
    End Sub

#End Region ' End Close Form Events

    ''' <summary>
    ''' The count and each width are stored as strings, to be read back with CInt in
    ''' SetGridColumnWidths.
    ''' </summary>
    Private Sub SaveColumnWidths()
        SettingsCARTAIFormColCount = qgDetails.Columns.Count().ToString
        ' ReDim without Preserve drops every earlier width, so the array always matches the
        ' current column count. With zero columns it becomes empty.
        ReDim SettingsCARTAIFormColWidths(qgDetails.Columns.Count - 1)

        For x As Integer = 0 To qgDetails.Columns.Count - 1
            SettingsCARTAIFormColWidths(x) = qgDetails.Columns(x).Width.ToString
        Next
    End Sub

    ''' <summary>
    ''' Applies the saved widths column by column. The saved count is only tested for being above
    ''' zero and is never compared with the grid, so a changed column layout still loads. For
    ''' example, 6 saved widths on an 8-column grid set columns 0 to 5 and leave 6 and 7 at their
    ''' current widths.
    ''' </summary>
    Private Sub SetGridColumnWidths()
        Dim iTmp As Integer = CInt(SettingsCARTAIFormColCount)
        If iTmp > 0 Then
            For x As Integer = 0 To qgDetails.Columns.Count - 1
                ' AndAlso short-circuits, so an index past the saved array is never read. A
                ' non-numeric entry is skipped and that column keeps its width.
                If (x <= SettingsCARTAIFormColWidths.Length - 1) AndAlso IsNumeric(SettingsCARTAIFormColWidths(x)) Then
                    'note this append ignores an error if qty in columns has changed
                    qgDetails.Columns(x).Width = CInt(SettingsCARTAIFormColWidths(x))
                End If
            Next x
        Else
            ' Nothing saved yet, so the current widths are stored to seed the settings for the
            ' next load.
            SaveColumnWidths()
        End If
    End Sub
End Class
