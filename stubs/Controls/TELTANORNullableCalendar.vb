' Stand-in for the maker's framework: the grid column of dates that may be empty
' (TELTANORDateTimePicker2Column), its cell (TELTANORNullableCalendarCell) and the date picker that
' edits a cell (TELTANORNullableCalendarEditingControl). A cell holds its date as text ("" when
' empty); the editing picker's Value is Nothing for an empty cell.
Namespace TELTANORSystem.GUI.Controls

    ''' <summary>A grid column whose cells are edited with a date picker and may be empty.</summary>
    Public Class TELTANORDateTimePicker2Column
        Inherits DataGridViewColumn

        Public Sub New()
            MyBase.New(New TELTANORNullableCalendarCell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                If value IsNot Nothing AndAlso Not TypeOf value Is TELTANORNullableCalendarCell Then
                    Throw New InvalidCastException("The cell template must be a TELTANORNullableCalendarCell.")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property

    End Class

    ''' <summary>A grid cell holding a date as short-date text, or "" for no date.</summary>
    Public Class TELTANORNullableCalendarCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property EditType() As Type
            Get
                Return GetType(TELTANORNullableCalendarEditingControl)
            End Get
        End Property

        Public Overrides ReadOnly Property ValueType() As Type
            Get
                Return GetType(String)
            End Get
        End Property

        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Gives the grid's date picker the cell's date and style. The text box cell's own set-up
        ''' is left out: it would put a text box in the picker's place.
        ''' </summary>
        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            Dim ctl As TELTANORNullableCalendarEditingControl = TryCast(DataGridView.EditingControl, TELTANORNullableCalendarEditingControl)
            If ctl Is Nothing Then Return
            ctl.Value = Me.Value
            ctl.ApplyCellStyleToEditingControl(dataGridViewCellStyle)
            ctl.EditingControlValueChanged = False
        End Sub

    End Class

    ''' <summary>
    ''' The date picker that edits a TELTANORNullableCalendarCell. Value is Nothing while the cell
    ''' has no date; a date, or text that reads as one, shows that date.
    ''' </summary>
    Public Class TELTANORNullableCalendarEditingControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl

        Private _grid As DataGridView
        Private _rowIndex As Integer
        Private _valueChanged As Boolean
        Private _isNull As Boolean = True
        Private _settingValue As Boolean

        Public Sub New()
            MyBase.New()
            Format = DateTimePickerFormat.Short
            ShowEmpty()
        End Sub

        Public Shadows Property Value() As Object
            Get
                If _isNull Then Return Nothing
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                Dim d As Date
                If value Is Nothing OrElse TypeOf value Is DBNull OrElse Not Date.TryParse(value.ToString, d) Then
                    ShowEmpty()
                    Return
                End If
                _settingValue = True
                Try
                    MyBase.Value = d
                Finally
                    _settingValue = False
                End Try
                _isNull = False
                Format = DateTimePickerFormat.Short
            End Set
        End Property

        Private Sub ShowEmpty()
            _isNull = True
            Format = DateTimePickerFormat.Custom
            CustomFormat = " "
        End Sub

        ''' <summary>A date picked by the user fills the cell and marks it changed.</summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            If Not _settingValue Then
                _isNull = False
                Format = DateTimePickerFormat.Short
                _valueChanged = True
                If _grid IsNot Nothing Then _grid.NotifyCurrentCellDirty(True)
            End If
            MyBase.OnValueChanged(eventargs)
        End Sub

#Region "IDataGridViewEditingControl"

        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                If _isNull Then Return ""
                Return MyBase.Value.ToShortDateString
            End Get
            Set(ByVal value As Object)
                Me.Value = value
            End Set
        End Property

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return EditingControlFormattedValue
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = dataGridViewCellStyle.Font
            CalendarForeColor = dataGridViewCellStyle.ForeColor
            CalendarMonthBackground = dataGridViewCellStyle.BackColor
        End Sub

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return _rowIndex
            End Get
            Set(ByVal value As Integer)
                _rowIndex = value
            End Set
        End Property

        ''' <summary>The picker keeps the keys it uses to move between the date's parts.</summary>
        Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case key And Keys.KeyCode
                Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                    Return True
                Case Else
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return _grid
            End Get
            Set(ByVal value As DataGridView)
                _grid = value
            End Set
        End Property

        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return _valueChanged
            End Get
            Set(ByVal value As Boolean)
                _valueChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return MyBase.Cursor
            End Get
        End Property

#End Region

    End Class

End Namespace
