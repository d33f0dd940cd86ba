' Stand-in for the maker's framework: TELTANORComboBox (older name QSSComboBox), the forms' drop-down
' list, and TELTANORListItem (older name QSSListItem), a list entry that carries a tag. The combo box
' is a WinForms ComboBox whose entries each keep a tag beside their text (AddItem, ListItemTag, List),
' that the user can be kept from changing, and that can carry a caption label.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls.SharedClasses

Namespace TELTANORSystem.GUI.Controls.SharedClasses

    ''' <summary>A list entry: the text shown and the object it stands for.</summary>
    Public Class TELTANORListItem

        Private ReadOnly _text As String
        Private ReadOnly _tag As Object

        Public Sub New(ByVal text As String, ByVal tag As Object)
            _text = text
            _tag = tag
        End Sub

        Public ReadOnly Property ListItemTag() As Object
            Get
                Return _tag
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return If(_text, "")
        End Function

    End Class

End Namespace

Namespace QSSSystem.GUI.Controls.SharedClasses

    ''' <summary>The older name of TELTANORListItem.</summary>
    Public Class QSSListItem
        Inherits Global.TELTANORSystem.GUI.Controls.SharedClasses.TELTANORListItem

        Public Sub New(ByVal text As String, ByVal tag As Object)
            MyBase.New(text, tag)
        End Sub

    End Class

End Namespace

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORComboBox
        Inherits ComboBox

        Private ReadOnly _caption As CaptionLabelLink
        ' The tags of the entries, by position. An entry that is itself a TELTANORListItem carries
        ' its own tag; this list keeps the tags of the others, so that replacing an entry's text
        ' (Items(i) = "...") keeps its tag.
        Private ReadOnly _tags As New List(Of Object)
        Private _editable As Boolean = True
        Private _editableBackColor As Color = Color.Empty

        Public Sub New()
            MyBase.New()
            _caption = New CaptionLabelLink(Me)
        End Sub

#Region "Entries"

        ''' <summary>
        ''' Adds an entry: a TELTANORListItem as it is, anything else as its text with the given
        ''' tag.
        ''' </summary>
        Public Sub AddItem(ByVal item As Object, Optional ByVal tag As Object = Nothing)
            SyncTags()
            Dim li As TELTANORListItem = TryCast(item, TELTANORListItem)
            If li IsNot Nothing Then
                Items.Add(li)
                _tags.Add(li.ListItemTag)
            Else
                Items.Add(If(item Is Nothing, "", item.ToString))
                _tags.Add(tag)
            End If
        End Sub

        ''' <summary>Removes every entry and its tag.</summary>
        Public Sub Clear()
            Items.Clear()
            _tags.Clear()
        End Sub

        Public ReadOnly Property ListCount() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The tag of the entry at the index (Nothing when it has none).</summary>
        Public Function ListItemTag(ByVal index As Integer) As Object
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Dim li As TELTANORListItem = TryCast(Items(index), TELTANORListItem)
            If li IsNot Nothing Then Return li.ListItemTag
            SyncTags()
            Return _tags(index)
        End Function

        ''' <summary>The entry at the index as a list item (its text and tag).</summary>
        Public Function List(ByVal index As Integer) As TELTANORListItem
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Dim li As TELTANORListItem = TryCast(Items(index), TELTANORListItem)
            If li IsNot Nothing Then Return li
            Return New TELTANORListItem(GetItemText(Items(index)), ListItemTag(index))
        End Function

        ''' <summary>
        ''' Selects the first entry after startIndex (-1: from the top) whose text is the string
        ''' or, with allowPartialMatch, begins with it; case is ignored when ignoreCase is set.
        ''' The selection stays as it is when no entry matches.
        ''' </summary>
        Public Sub SelectItemByString(ByVal searchString As String, ByVal allowPartialMatch As Boolean, ByVal ignoreCase As Boolean, ByVal startIndex As Integer)
            Dim wanted As String = If(searchString, "")
            Dim comparison As StringComparison = If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            For i As Integer = Math.Max(startIndex + 1, 0) To Items.Count - 1
                Dim itemText As String = GetItemText(Items(i))
                Dim hit As Boolean
                If allowPartialMatch Then
                    hit = itemText.StartsWith(wanted, comparison)
                Else
                    hit = String.Equals(itemText, wanted, comparison)
                End If
                If hit Then
                    SelectedIndex = i
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' Keeps the tag list as long as the entries when the code changed Items directly
        ''' (entries added that way have no tag; removed entries take their tags with them).
        ''' </summary>
        Private Sub SyncTags()
            If _tags.Count > Items.Count Then _tags.RemoveRange(Items.Count, _tags.Count - Items.Count)
            While _tags.Count < Items.Count
                _tags.Add(Nothing)
            End While
        End Sub

#End Region

#Region "Editable and colours"

        ''' <summary>
        ''' False keeps the user from changing the entry (keys, the wheel and the drop-down are
        ''' ignored) and gives the box BackColorOnUnEditable; the code can still select entries.
        ''' </summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                If _editable AndAlso Not value Then _editableBackColor = BackColor
                Dim wasEditable As Boolean = _editable
                _editable = value
                If Not value Then
                    If Not BackColorOnUnEditable.IsEmpty Then BackColor = BackColorOnUnEditable
                ElseIf Not wasEditable AndAlso Not _editableBackColor.IsEmpty Then
                    BackColor = _editableBackColor
                End If
            End Set
        End Property

        Public Property BackColorOnUnEditable() As Color

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Not _editable AndAlso Not IsNavigationKey(e.KeyCode) Then
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not _editable Then
                e.Handled = True
                Return
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If Not _editable Then
                Dim he As HandledMouseEventArgs = TryCast(e, HandledMouseEventArgs)
                If he IsNot Nothing Then he.Handled = True
                Return
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            MyBase.OnDropDown(e)
            If Not _editable AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf CloseDropDown))
        End Sub

        Private Sub CloseDropDown()
            DroppedDown = False
        End Sub

        ''' <summary>Tab and Enter still move on from a box that cannot be changed.</summary>
        Private Shared Function IsNavigationKey(ByVal key As Keys) As Boolean
            Return key = Keys.Tab OrElse key = Keys.Enter OrElse key = Keys.Escape
        End Function

#End Region

#Region "Looks"

        Public Property GrowOnGotFocus() As Boolean
        Public Property GrowToFit() As TELTANORControlGrowToFitSpecs
        Public Property IsMasterFile() As Boolean

#End Region

#Region "Caption label"

        Public Property HasAssociateLabel() As Boolean
            Get
                Return _caption.HasLabel
            End Get
            Set(ByVal value As Boolean)
                _caption.HasLabel = value
            End Set
        End Property

        Public Property AssociateLabel() As TELTANORLabel
            Get
                Return _caption.Label
            End Get
            Set(ByVal value As TELTANORLabel)
                _caption.Label = value
            End Set
        End Property

        Public Property AssociateLabelText() As String
            Get
                Return _caption.Text
            End Get
            Set(ByVal value As String)
                _caption.Text = value
            End Set
        End Property

        Public Property AssociateLabelPosition() As TELTANORCaptionlabelPosition
            Get
                Return _caption.Position
            End Get
            Set(ByVal value As TELTANORCaptionlabelPosition)
                _caption.Position = value
            End Set
        End Property

        Public Property AssociateLabelPadding() As Integer
            Get
                Return _caption.Padding
            End Get
            Set(ByVal value As Integer)
                _caption.Padding = value
            End Set
        End Property

        Public Property AssociateLabelAutoSize() As Boolean
            Get
                Return _caption.AutoSize
            End Get
            Set(ByVal value As Boolean)
                _caption.AutoSize = value
            End Set
        End Property

        Public Property AssociateLabelHighlightOnFocus() As Boolean
            Get
                Return _caption.HighlightOnFocus
            End Get
            Set(ByVal value As Boolean)
                _caption.HighlightOnFocus = value
            End Set
        End Property

#End Region

    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>The older name of TELTANORComboBox.</summary>
    Public Class QSSComboBox
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORComboBox
    End Class

End Namespace
