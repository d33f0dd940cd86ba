' Stand-in for the maker's framework: the general-ledger account field. QSSAccountClassEditingControl is
' a combo box that edits an account laid out in fields (FldCount fields, each FldLen characters long,
' numeric or not, followed by its FldDelimiter); ClipText is the account without the delimiters.
' QSSAccountClass adds the designer's account settings, a pseudo-account mode and the RequestLookUp
' event (F2, or "?" where allowed). GLLookupWrapper stands in for the separate account lookup program:
' a small window where the user enters the account to return.
Namespace QSSSystem.GUI.Controls

    Public Class QSSAccountClassEditingControl
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORComboBox

        Private _fldCount As Integer
        Private _fldLen(-1) As Integer
        Private _fldDelimiter(-1) As Char
        Private _fldNumeric(-1) As Boolean
        Private _layoutLength As Integer

        Public Property AcctTitle() As String
        Public Property AllowLookUp() As Boolean
        Public Property DataName() As String

        ''' <summary>The number of fields of the account.</summary>
        Public Property FldCount() As Integer
            Get
                Return _fldCount
            End Get
            Set(ByVal value As Integer)
                _fldCount = Math.Max(value, 0)
                ReDim Preserve _fldLen(_fldCount - 1)
                ReDim Preserve _fldDelimiter(_fldCount - 1)
                ReDim Preserve _fldNumeric(_fldCount - 1)
            End Set
        End Property

        ''' <summary>The length of a field (0-based).</summary>
        Public Property FldLen(ByVal index As Integer) As Integer
            Get
                Return _fldLen(index)
            End Get
            Set(ByVal value As Integer)
                _fldLen(index) = value
            End Set
        End Property

        ''' <summary>The character after a field (a null character: none).</summary>
        Public Property FldDelimiter(ByVal index As Integer) As Char
            Get
                Return _fldDelimiter(index)
            End Get
            Set(ByVal value As Char)
                _fldDelimiter(index) = value
            End Set
        End Property

        ''' <summary>Whether a field takes digits only.</summary>
        Public Property FldNumeric(ByVal index As Integer) As Boolean
            Get
                Return _fldNumeric(index)
            End Get
            Set(ByVal value As Boolean)
                _fldNumeric(index) = value
            End Set
        End Property

        ''' <summary>Applies the field layout: the box takes an account of the fields' length.</summary>
        Public Sub Setup()
            _layoutLength = 0
            For i As Integer = 0 To _fldCount - 1
                _layoutLength += _fldLen(i)
                If _fldDelimiter(i) <> ControlChars.NullChar Then _layoutLength += 1
            Next
            If _layoutLength > 0 Then MaxLength = _layoutLength
        End Sub

        ''' <summary>The account without its delimiters; set, it is laid out into the fields.</summary>
        Public Overridable Property ClipText() As String
            Get
                Dim delimiters As New List(Of Char)
                For i As Integer = 0 To _fldCount - 1
                    If _fldDelimiter(i) <> ControlChars.NullChar Then delimiters.Add(_fldDelimiter(i))
                Next
                Dim sb As New System.Text.StringBuilder
                For Each c As Char In Text
                    If Not delimiters.Contains(c) Then sb.Append(c)
                Next
                Return sb.ToString
            End Get
            Set(ByVal value As String)
                Text = ToFields(If(value, ""))
            End Set
        End Property

        ''' <summary>Puts the characters into the fields, with each field's delimiter after it.</summary>
        Protected Function ToFields(ByVal clip As String) As String
            If _fldCount = 0 Then Return clip
            Dim sb As New System.Text.StringBuilder
            Dim pos As Integer = 0
            For i As Integer = 0 To _fldCount - 1
                If pos >= clip.Length Then Exit For
                Dim take As Integer = Math.Min(_fldLen(i), clip.Length - pos)
                sb.Append(clip, pos, take)
                pos += take
                If take = _fldLen(i) AndAlso _fldDelimiter(i) <> ControlChars.NullChar Then sb.Append(_fldDelimiter(i))
            Next
            Return sb.ToString
        End Function

        ''' <summary>Digits only in the numeric fields, at the caret's field.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse _fldCount = 0 Then Return
            Dim field As Integer = FieldAt(SelectionStart)
            If field >= 0 AndAlso _fldNumeric(field) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> _fldDelimiter(field) Then
                e.Handled = True
            End If
        End Sub

        Private Function FieldAt(ByVal caret As Integer) As Integer
            Dim pos As Integer = 0
            For i As Integer = 0 To _fldCount - 1
                pos += _fldLen(i)
                If _fldDelimiter(i) <> ControlChars.NullChar Then pos += 1
                If caret < pos Then Return i
            Next
            Return -1
        End Function

    End Class

    Public Class QSSAccountClass
        Inherits QSSAccountClassEditingControl

        Private _pseudoMode As Boolean

        ''' <summary>Raised when the user asks for the account lookup (F2, or "?" where allowed).</summary>
        Public Event RequestLookUp(ByVal sender As Object, ByVal e As EventArgs)

        Public Property AllowDropList() As Boolean
        Public Property AllowPseudo() As Boolean
        Public Property AllowQuestionMark() As Boolean
        Public Property AllowQuestionMarksHistory() As Boolean
        Public Property BackColorOnFocus() As Color
        Public Property ChangeBackColorOnFocus() As Boolean
        Public Property FldPresetAllFields() As String
        Public Property FormattedText() As String
        Public Property PromptChar() As Char

        Public Property SelStart() As Integer
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength() As Integer
            Get
                Return SelectionLength
            End Get
            Set(ByVal value As Integer)
                SelectionLength = value
            End Set
        End Property

        ''' <summary>In pseudo mode the field holds a pseudo-account code as typed, not laid out.</summary>
        Public ReadOnly Property PseudoMode() As Boolean
            Get
                Return _pseudoMode
            End Get
        End Property

        ''' <summary>Switches between account and pseudo-account entry (when pseudo accounts are allowed).</summary>
        Public Sub ToggleAccountMode()
            _pseudoMode = AllowPseudo AndAlso Not _pseudoMode
        End Sub

        Public Overrides Property ClipText() As String
            Get
                If _pseudoMode Then Return Text
                Return MyBase.ClipText
            End Get
            Set(ByVal value As String)
                If _pseudoMode Then
                    Text = value
                Else
                    MyBase.ClipText = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F2 AndAlso AllowLookUp Then
                e.Handled = True
                RaiseEvent RequestLookUp(Me, EventArgs.Empty)
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If e.KeyChar = "?"c AndAlso AllowLookUp AndAlso AllowQuestionMark Then
                e.Handled = True
                RaiseEvent RequestLookUp(Me, EventArgs.Empty)
                Return
            End If
            MyBase.OnKeyPress(e)
        End Sub

    End Class

    ''' <summary>
    ''' The account lookup. ShowLookUp opens a window where the user enters or changes the account;
    ''' on OK, AccountReturned gives it (unless DontReturnAcct). InitLookup is nonzero while a
    ''' lookup window is open.
    ''' </summary>
    Public NotInheritable Class GLLookupWrapper

        Private Shared _window As Form
        Private Shared _accountReturned As String = ""

        Public Shared DontReturnAcct As Boolean
        Public Shared SessionID As Object
        Public Shared UserDI As Object
        Public Shared UserYR As Object
        Public Shared UserSite As Object
        Public Shared DATAName As Object

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property InitLookup() As Integer
            Get
                If _window IsNot Nothing AndAlso Not _window.IsDisposed Then Return 1
                Return 0
            End Get
        End Property

        Public Shared ReadOnly Property AccountReturned() As String
            Get
                SyncLock GetType(GLLookupWrapper)
                    Return _accountReturned
                End SyncLock
            End Get
        End Property

        Public Shared Sub ShowLookUp(ByVal account As String)
            SetReturned("")
            Dim win As New Form With {.Text = "GL Account Lookup - District " & Convert.ToString(UserDI) & " Year " & Convert.ToString(UserYR),
                                      .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                      .ClientSize = New Size(360, 80), .StartPosition = FormStartPosition.CenterScreen}
            Dim box As New TextBox With {.Text = account, .Location = New Point(12, 12), .Width = 336, .Name = "txtAccount"}
            Dim ok As New Button With {.Text = "OK", .Location = New Point(192, 44), .DialogResult = DialogResult.OK}
            Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(273, 44), .DialogResult = DialogResult.Cancel}
            win.Controls.AddRange(New Control() {box, ok, cancel})
            win.AcceptButton = ok
            win.CancelButton = cancel
            AddHandler ok.Click, Sub()
                                     If Not DontReturnAcct Then SetReturned(box.Text)
                                     win.Close()
                                 End Sub
            AddHandler cancel.Click, Sub() win.Close()
            _window = win
            win.Show()
        End Sub

        Private Shared Sub SetReturned(ByVal account As String)
            SyncLock GetType(GLLookupWrapper)
                _accountReturned = account
            End SyncLock
        End Sub

    End Class

End Namespace
