' Stand-in for the maker's framework: TELTANORGridNET (older name QSSGridNET), the forms' data grid.
' It is a WinForms DataGridView with the framework's row and cell helpers (AddRow, ClearGrid,
' GetCellValue, SetCellValue, GoToRow, GotoCell, GetCurrentRow, SortByColumn), Editable, RowHeight,
' and OutputGrid, which writes the grid's visible columns to a CSV file in FileSaveLocation.
Imports System.IO
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORGridNET
        Inherits DataGridView

        ''' <summary>The kinds of grid the framework builds; the stand-in keeps the one given.</summary>
        Public Enum GridColumnType
            Normal = 0
            None = Normal
            Standard = Normal
            Text = Normal
            TextBox = Normal
            UnBound = Normal
            GridColumns = Normal
            NoGrow = Normal
            Wide = Normal
            OptionGrid = 1
            Date_MoneyTextBoxColumn = 2
            ETDataDisplay = 3
        End Enum

        ''' <summary>Which columns an import fills.</summary>
        Public Enum ImportColumnsType
            AllColumns = 0
        End Enum

        ''' <summary>The file types an import reads.</summary>
        Public Enum ImportTypes
            ASCII = 0
        End Enum

        Private _editable As Boolean = True

#Region "Settings kept as given"

        Public Property ColumnType() As GridColumnType
        Public Property AutoTabInReadOnlyCell() As Boolean
        Public Property ChangeCellOnRightClick() As Boolean
        Public Property GlobalGLDSYSDistrict() As Object
        Public Property GridBold() As Boolean
        Public Property GridFont() As Font
        Public Property GrowingCombo() As Boolean
        Public Property HeaderBold() As Boolean
        Public Property HeaderFont() As Font
        Public Property ImportBypassRowsWithDuplicateData() As Boolean
        Public Property ImportColumns() As Integer
        Public Property ImportMaximumRows() As Integer
        Public Property ImportProcessEveryAcctLine() As Boolean
        Public Property InterceptTabs() As Boolean
        Public Property JustCalculateNoOfPages() As Boolean
        Public Property Persistence() As Boolean
        Public Property PresetNewAccountClassColumnWithWildCards() As Boolean
        Public Property ProcessBackTabKeyPressed() As Boolean
        Public Property SmartCombo() As Boolean
        Public Property WordWrap() As Boolean

#End Region

#Region "Editing"

        ''' <summary>Whether the user may add rows (the grid's AllowUserToAddRows).</summary>
        Public Property AllowAddNew() As Boolean
            Get
                Return AllowUserToAddRows
            End Get
            Set(ByVal value As Boolean)
                AllowUserToAddRows = value
            End Set
        End Property

        ''' <summary>
        ''' Whether the user may edit cells: True lets a keystroke or F2 start an edit (and check
        ''' box cells be ticked), False leaves editing to the code.
        ''' </summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                If value Then
                    If EditMode = DataGridViewEditMode.EditProgrammatically Then EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                Else
                    EndEdit()
                    EditMode = DataGridViewEditMode.EditProgrammatically
                End If
            End Set
        End Property

        ''' <summary>The height of new rows.</summary>
        Public Property RowHeight() As Integer
            Get
                Return RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                RowTemplate.Height = value
            End Set
        End Property

#End Region

#Region "Rows and cells"

        ''' <summary>
        ''' The columns, found by name without regard to case as the framework's grid finds them
        ''' (the forms spell some names differently from their designers, e.g. "colAuditId").
        ''' </summary>
        Public Shadows ReadOnly Property Columns() As TELTANORGridColumnCollection
            Get
                Return CType(MyBase.Columns, TELTANORGridColumnCollection)
            End Get
        End Property

        Protected Overrides Function CreateColumnsInstance() As DataGridViewColumnCollection
            Return New TELTANORGridColumnCollection(Me)
        End Function

        Private _rebinding As Boolean

        ''' <summary>
        ''' Mono rebuilds the rows' binding and the new-row placeholder when the grid's window is
        ''' created or its binding context changes, and moves the current cell out of the old
        ''' placeholder; the framework's grid raises no CellLeave for that.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            _rebinding = True
            Try
                MyBase.OnHandleCreated(e)
            Finally
                _rebinding = False
            End Try
        End Sub

        Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
            _rebinding = True
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                _rebinding = False
            End Try
        End Sub

        Protected Overrides Sub OnCellLeave(ByVal e As DataGridViewCellEventArgs)
            If Not _rebinding Then MyBase.OnCellLeave(e)
        End Sub

        Private _cellDirty As Boolean

        ''' <summary>
        ''' CurrentCellDirtyStateChanged as the framework's grid raises it (Mono's grid never does):
        ''' when an edit first changes the current cell, and again once the edit is committed.
        ''' </summary>
        Public Overrides Sub NotifyCurrentCellDirty(ByVal dirty As Boolean)
            MyBase.NotifyCurrentCellDirty(dirty)
            If dirty <> _cellDirty Then
                _cellDirty = dirty
                OnCurrentCellDirtyStateChanged(EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            RemoveHandler e.Control.TextChanged, AddressOf EditingControlTextChanged
            AddHandler e.Control.TextChanged, AddressOf EditingControlTextChanged
            MyBase.OnEditingControlShowing(e)
        End Sub

        Private Sub EditingControlTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If IsCurrentCellInEditMode AndAlso sender Is EditingControl Then NotifyCurrentCellDirty(True)
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            If _cellDirty AndAlso CurrentCell IsNot Nothing AndAlso e.RowIndex = CurrentCell.RowIndex AndAlso e.ColumnIndex = CurrentCell.ColumnIndex Then
                _cellDirty = False
                OnCurrentCellDirtyStateChanged(EventArgs.Empty)
            End If
            MyBase.OnCellValueChanged(e)
        End Sub

        Private _pendingEndEdit As DataGridViewCellEventArgs

        ''' <summary>
        ''' An edit in the new-row placeholder: Mono ends it while the row is still the placeholder
        ''' (its cells read empty) and adds the row afterwards; the framework's grid has added the
        ''' row by then, so CellEndEdit waits until Mono has added it.
        ''' </summary>
        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            If _cellDirty Then
                _cellDirty = False
                OnCurrentCellDirtyStateChanged(EventArgs.Empty)
            End If
            If e.RowIndex >= 0 AndAlso e.RowIndex < Rows.Count AndAlso Rows(e.RowIndex).IsNewRow Then
                _pendingEndEdit = e
                Return
            End If
            MyBase.OnCellEndEdit(e)
        End Sub

        Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
            MyBase.OnUserAddedRow(e)
            Dim pending As DataGridViewCellEventArgs = _pendingEndEdit
            _pendingEndEdit = Nothing
            If pending IsNot Nothing Then MyBase.OnCellEndEdit(pending)
        End Sub

        ''' <summary>Adds blank rows (one unless a count is given) after the last row.</summary>
        Public Sub AddRow(Optional ByVal count As Integer = 1)
            If count < 1 Then Return
            Rows.Add(count)
        End Sub

        ''' <summary>Removes every row.</summary>
        Public Sub ClearGrid()
            Rows.Clear()
        End Sub

        Public Function GetCellValue(ByVal column As Integer, ByVal row As Integer) As Object
            Return Rows(row).Cells(column).Value
        End Function

        Public Sub SetCellValue(ByVal column As Integer, ByVal row As Integer, ByVal value As Object)
            ' Mono's grid writes a pending edit back over a value set from code when the edit ends,
            ' so the edit of that cell is ended first; the value set here then stands, as on .NET.
            If IsCurrentCellInEditMode AndAlso CurrentCell Is Rows(row).Cells(column) Then EndEdit()
            Rows(row).Cells(column).Value = value
        End Sub

        ''' <summary>The index of the current row, or -1 when there is none.</summary>
        Public Function GetCurrentRow() As Integer
            If CurrentCell Is Nothing Then Return -1
            Return CurrentCell.RowIndex
        End Function

        ''' <summary>
        ''' The top-left cell shown: the first visible cell of the first displayed row (Mono's grid
        ''' leaves its own value unset until a program sets it); Nothing when the grid is empty.
        ''' </summary>
        Public Shadows Property FirstDisplayedCell() As DataGridViewCell
            Get
                If MyBase.FirstDisplayedCell IsNot Nothing OrElse Rows.Count = 0 Then Return MyBase.FirstDisplayedCell
                Dim col As DataGridViewColumn = Nothing
                For Each c As DataGridViewColumn In Columns
                    If c.Visible AndAlso (col Is Nothing OrElse c.DisplayIndex < col.DisplayIndex) Then col = c
                Next
                If col Is Nothing Then Return Nothing
                Return Rows(Math.Min(Math.Max(0, FirstDisplayedScrollingRowIndex), Rows.Count - 1)).Cells(col.Index)
            End Get
            Set(ByVal value As DataGridViewCell)
                MyBase.FirstDisplayedCell = value
            End Set
        End Property

        ''' <summary>Makes the row current (at its first visible cell), selects it and shows it.</summary>
        Public Sub GoToRow(ByVal row As Integer)
            If row < 0 OrElse row >= Rows.Count Then Return
            For Each cell As DataGridViewCell In Rows(row).Cells
                If cell.Visible Then
                    CurrentCell = cell
                    Exit For
                End If
            Next
            Rows(row).Selected = True
        End Sub

        ''' <summary>Makes the cell current and shows it; selectRow selects its whole row too.</summary>
        Public Sub GotoCell(ByVal row As Integer, ByVal column As Integer, ByVal selectRow As Boolean)
            If row < 0 OrElse row >= Rows.Count OrElse column < 0 OrElse column >= Columns.Count Then Return
            CurrentCell = Rows(row).Cells(column)
            If selectRow Then Rows(row).Selected = True
        End Sub

        ''' <summary>
        ''' Sorts the rows by the column, ascending or descending as asked; SortOrder.None sorts
        ''' the way the column is sorted already (ascending when it is not).
        ''' </summary>
        Public Sub SortByColumn(ByVal column As Integer, ByVal order As Global.System.Windows.Forms.SortOrder)
            Dim direction As System.ComponentModel.ListSortDirection = System.ComponentModel.ListSortDirection.Ascending
            If order = Global.System.Windows.Forms.SortOrder.Descending OrElse (order = Global.System.Windows.Forms.SortOrder.None AndAlso SortedColumn Is Columns(column) AndAlso Me.SortOrder = Global.System.Windows.Forms.SortOrder.Descending) Then
                direction = System.ComponentModel.ListSortDirection.Descending
            End If
            Sort(Columns(column), direction)
        End Sub

#End Region

#Region "Output"

        ''' <summary>The folder OutputGrid writes to; blank means the stand-in's output folder.</summary>
        Public Property FileSaveLocation() As String

        ''' <summary>
        ''' Writes the visible columns (headers, then every row's shown values) to a new CSV file
        ''' named after the grid in FileSaveLocation.
        ''' </summary>
        Public Sub OutputGrid()
            Dim folder As String = ControlOutput.ResolveFolder(FileSaveLocation)
            Dim cols As New List(Of DataGridViewColumn)
            For Each col As DataGridViewColumn In Columns
                If col.Visible Then cols.Add(col)
            Next
            cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))

            Dim sb As New StringBuilder
            sb.AppendLine(String.Join(",", cols.Select(Function(c) CsvField(c.HeaderText)).ToArray))
            For Each row As DataGridViewRow In Rows
                If row.IsNewRow Then Continue For
                sb.AppendLine(String.Join(",", cols.Select(Function(c) CsvField(row.Cells(c.Index).FormattedValue)).ToArray))
            Next
            File.WriteAllText(ControlOutput.NewFileName(folder, Name, ".csv"), sb.ToString)
        End Sub

        Private Shared Function CsvField(ByVal value As Object) As String
            Dim s As String = If(value Is Nothing, "", value.ToString)
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                s = """" & s.Replace("""", """""") & """"
            End If
            Return s
        End Function

#End Region

    End Class

    ''' <summary>The grid's column collection, whose name lookup ignores case.</summary>
    Public Class TELTANORGridColumnCollection
        Inherits DataGridViewColumnCollection

        Public Sub New(ByVal grid As DataGridView)
            MyBase.New(grid)
        End Sub

        ''' <summary>The column of that name, whatever its case; Nothing when there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal columnName As String) As DataGridViewColumn
            Get
                For Each col As DataGridViewColumn In Me
                    If String.Equals(col.Name, columnName, StringComparison.OrdinalIgnoreCase) Then Return col
                Next
                Return Nothing
            End Get
        End Property

        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As DataGridViewColumn
            Get
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>The older name of TELTANORGridNET.</summary>
    Public Class QSSGridNET
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORGridNET
    End Class

End Namespace
