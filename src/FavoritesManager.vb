Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Permissions

''' <summary>
''' Instances are saved whole with BinaryFormatter. Only the enabled flag and the favorites list
''' travel with them, because the SettingsChanged backing field is NonSerialized and the tree caches
''' are Shared.
''' </summary>
<Serializable()> _
Public Class FavoritesManager

#Region "Persistence"

    Private Shared ReadOnly BFormatter As New BinaryFormatter
    ''' <summary>
    ''' The folder and path are first computed at type load. Serialize and Deserialize rebuild them
    ''' before touching the file, so a change to the global data path after startup takes effect on
    ''' the next save or load of FavoritesManager.rve.
    ''' </summary>
    Private Shared SerializationFolder As String = TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
    Private Shared SaveName As String = "FavoritesManager"
    Private Shared SavePath As String = SerializationFolder & SaveName & ".rve"

    ''' <summary>
    ''' Returns False if the file cannot be created or the formatter throws. Otherwise it returns
    ''' True, even when the encryption step afterwards fails.
    ''' </summary>
    Public Shared Function Serialize(ByVal item As FavoritesManager) As Boolean
        Dim fs As FileStream = Nothing
        Try
            SerializationFolder = TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
            SavePath = SerializationFolder & SaveName & ".rve"
            ' File.Create truncates an existing save, so a failed write below leaves an empty or
            ' partial file behind.
            fs = File.Create(SavePath)
        Catch ex As Exception
            Return False
        End Try

        Try
            BFormatter.Serialize(fs, item)
        Catch ex As Exception
            Return False
        Finally
            ' The stream is closed before File.Encrypt runs, so the handle is released first. Any
            ' encryption error is swallowed.
            fs.Close()
            Try
                File.Encrypt(SavePath)
            Catch
            End Try
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing when the path cannot be built, the file is missing, or deserialization
    ''' fails. When the file exists but cannot be opened, it returns a new empty manager instead, so
    ''' callers must handle both outcomes.
    ''' </summary>
    Public Shared Function Deserialize() As FavoritesManager
        Dim f As FileStream = Nothing
        Dim mi As FavoritesManager = Nothing

        Try
            SerializationFolder = TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
            SavePath = SerializationFolder & SaveName & ".rve"
        Catch ex As Exception
            Return Nothing
        End Try

        If (File.Exists(SavePath)) Then
            Try
                f = New FileStream(SavePath, FileMode.Open)
            Catch ex As Exception
                Return New FavoritesManager
            End Try
            Try
                ' The binder is set on the shared formatter and stays assigned for every later use
                ' of that formatter.
                BFormatter.Binder = New ApplicationSettings.ApplicationSettingsBinder(GetType(FavoritesManager), GetType(ArrayList), GetType(Collection), GetType(LinkNode))
                ' A stream error or a result that is not a FavoritesManager ends in the Catch and
                ' yields Nothing. The Finally closes the file in every case.
                mi = CType(BFormatter.Deserialize(f), FavoritesManager)
            Catch ex As Exception
                mi = Nothing
            Finally
                f.Close()
            End Try
        Else
            mi = Nothing
        End If
        Return mi
    End Function

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Both caches are Shared and filled lazily from the main form the first time they are Nothing.
    ''' Nothing in this class refreshes them later, so every instance sees the same tree and
    ''' link-node array.
    ''' </summary>
    Private Shared TheTree As TreeView = Nothing 'This avoids multiple calls to the TELTANORNetBase
    Private Shared AllLinkNodes As LinkNode() = Nothing

#End Region

#Region "Properties"

    Private _favoritesEnabled As Boolean
    Public Property FavoritesEnabled() As Boolean
        Get
            Return _favoritesEnabled
        End Get
        Set(ByVal value As Boolean)
            _favoritesEnabled = value
            ' The flag is marked even if the value did not change. Setting this property does not
            ' redraw the tree by itself.
            SettingsChanged = True
        End Set
    End Property

    ''' <summary>
    ''' The list holds LinkNode objects, macro nodes included, and its order is the order shown
    ''' under Favorites. Assigning a new list through the property does not set SettingsChanged.
    ''' </summary>
    Private _favoriteNodes As New ArrayList
    Public Property FavoriteNodes() As ArrayList
        Get
            Return _favoriteNodes
        End Get
        Set(ByVal value As ArrayList)
            _favoriteNodes = value
        End Set
    End Property

    ''' <summary>
    ''' Because the backing field is NonSerialized, a freshly deserialized manager reports False
    ''' until something is edited.
    ''' </summary>
    <NonSerialized()> Private _settingsChanged As Boolean
    Public Property SettingsChanged() As Boolean
        Get
            Return _settingsChanged
        End Get
        Set(ByVal value As Boolean)
            _settingsChanged = value
        End Set
    End Property

#End Region

#Region "Backend"

    ''' <summary>
    ''' The type comparison is exact, so an instance of a class derived from MacroNode returns
    ''' False, and Nothing returns False.
    ''' </summary>
    Public Shared Function IsLinkNodeAMacroNode(ByVal ln As LinkNode) As Boolean
        Dim b As Boolean = False

        If ln Is Nothing Then Return b
        Return ln.GetType Is GetType(MacroNode)

    End Function

#End Region

#Region "Behavior"

    ''' <summary>
    ''' Duplicates are detected by Name through the LinkNode overload of IsAlreadyInFavorites. A new
    ''' node is appended at the end, and the tree branch is rebuilt only while favorites are
    ''' enabled. A duplicate only raises a message, worded differently for macro nodes, and leaves
    ''' the list unchanged.
    ''' </summary>
    Public Sub AddToFavorites(ByVal ln As LinkNode)
        If ln Is Nothing Then Return
        'Favorite nodes (LinkNodes) 
        With Me
            Dim AL As ArrayList = .FavoriteNodes
            If IsAlreadyInFavorites(ln) = False Then
                AL.Add(ln)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True
            Else
                If ln.GetType Is GetType(MacroNode) Then
                    MsgBox("A SpeedLink with the same name already exists. Please choose a different name", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Duplicate SpeedLink name")
                Else
                    MsgBox("This link is already included under Favorites.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Duplicate Link")

                End If

            End If
            AL = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Removes the first entry whose Name matches, which may be a different object from ln. A name
    ''' that is absent does nothing.
    ''' </summary>
    Public Sub RemoveFromFavorites(ByVal ln As LinkNode)
        Dim i As Integer
        If ln Is Nothing Then Return
        'Favorite nodes (LinkNodes) 
        With Me
            Dim AL As ArrayList = .FavoriteNodes
            i = GetPositionIndexOfFavoriteNode(ln)
            If i < 0 Then
                Return
            Else
                AL.RemoveAt(i)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True

            End If
            AL = Nothing
        End With
    End Sub

    ''' <summary>
    ''' When show is True, it creates or rebuilds a root keyed "FAVORITES" at index 0 of the main
    ''' tree; when False, it removes that root. It returns silently if the main tree or the
    ''' link-node array is unavailable. Any exception is reported in a message box.
    ''' </summary>
    Public Sub ShowHideFavorites(ByVal show As Boolean)
        If TheTree Is Nothing Then
            TheTree = EntryPoint._mainForm.treeMain
        End If
        If TheTree Is Nothing Then
            Return
        End If
        If AllLinkNodes Is Nothing Then
            AllLinkNodes = EntryPoint._mainForm.LinkNodes
        End If
        If AllLinkNodes Is Nothing Then
            Return
        End If

        Try

            With TheTree
                If show Then
                    If .Nodes("FAVORITES") Is Nothing Then
                        ' The key "FAVORITES" is used for the lookups in this method, while
                        ' GetFavoriteRootNode finds the root by its display text "Favorites".
                        Dim f As TreeNode = .Nodes.Insert(0, "FAVORITES", "Favorites")
                        f.Tag = "0T"
                        For Each ln As LinkNode In FavoriteNodes
                            If ln Is Nothing Then Continue For
                            Dim fnew As LinkNode = ln
                            ' Each saved entry only supplies its MasterFileID; the node actually
                            ' displayed is the current main-form node with that ID. The stored
                            ' entry's Description is refreshed from the live node so the next save
                            ' keeps it. Entries whose ID no longer exists are skipped.
                            fnew = GetLinkNodeFromMasterFileID(fnew.MasterFileID)
                            If fnew Is Nothing Then Continue For
                            ln.Description = fnew.Description
                            Dim mfid As String = fnew.MasterFileID
                            Dim tn As TreeNode
                            ' A node whose Tag string contains "M" is added as the live object.
                            ' Any other node is cloned, and only if ShouldLinkNodeBeDisplayed
                            ' agrees, because a WinForms TreeNode can sit under only one parent.
                            If fnew.Tag IsNot Nothing AndAlso CType(fnew.Tag, String).Contains("M") Then
                                tn = fnew
                            Else
                                If GetLinkNodeFromMasterFileID(mfid) Is Nothing Then
                                    Continue For
                                Else
                                    If LinkNode.ShouldLinkNodeBeDisplayed(fnew) Then
                                        tn = fnew.Clone
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If
                            f.Nodes.Add(tn)
                            ' A Tag containing "M" is treated as a macro node and cast to
                            ' MacroNode, and ShowLinks is called after the node is attached.
                            If tn.Tag IsNot Nothing AndAlso CType(tn.Tag, String).Contains("M") Then
                                CType(tn, MacroNode).ShowLinks()
                            End If
                        Next
                        f.ExpandAll()
                    Else
                        ' If the root already exists, its children are cleared and rebuilt under
                        ' the same rules. The root keeps its position, so this path also acts as
                        ' the refresh after list edits.
                        Dim fnew As TreeNode = .Nodes("FAVORITES")
                        fnew.Nodes.Clear()
                        For Each ln As LinkNode In FavoriteNodes
                            If ln Is Nothing Then
                                Continue For
                            End If
                            Dim fnew2 As LinkNode = ln
                            fnew2 = GetLinkNodeFromMasterFileID(fnew2.MasterFileID)
                            If fnew2 Is Nothing Then Continue For
                            ln.Description = fnew2.Description
                            Dim mfid As String = Nothing
                            If fnew2 IsNot Nothing Then
                                mfid = fnew2.MasterFileID
                            End If
                            Dim tn As TreeNode
                            If fnew2.Tag IsNot Nothing AndAlso CType(fnew2.Tag, String).Contains("M") Then
                                tn = fnew2
                            Else
                                If GetLinkNodeFromMasterFileID(mfid) Is Nothing Then
                                    Continue For
                                Else
                                    If LinkNode.ShouldLinkNodeBeDisplayed(fnew2) Then
                                        tn = fnew2.Clone
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If
                            fnew.Nodes.Add(tn)
                            If tn.Tag IsNot Nothing AndAlso CType(tn.Tag, String).Contains("M") Then
                                CType(tn, MacroNode).ShowLinks()
                            End If

                        Next
                        fnew.ExpandAll()
                    End If
                Else
                    If .Nodes("FAVORITES") IsNot Nothing Then
                        .Nodes("FAVORITES").Remove()
                    End If
                End If
            End With
        Catch ex As Exception
            ' An exception part-way through leaves whatever children were already added.
            MsgBox("Favorites could not be fully displayed: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Favorites")
            Return
        End Try

    End Sub

#Region "Naming LinkNode Handlers"

    ''' <summary>
    ''' Does a linear search of the cached main-form array, comparing trimmed IDs, and returns the
    ''' first match. For example, " 42" matches "42 ". A Nothing ID or a missing array yields
    ''' Nothing.
    ''' </summary>
    Public Function GetLinkNodeFromMasterFileID(ByVal mfID As String) As LinkNode
        If mfID Is Nothing Then Return Nothing
        If AllLinkNodes Is Nothing Then
            AllLinkNodes = EntryPoint._mainForm.LinkNodes
        End If
        If AllLinkNodes Is Nothing Then Return Nothing
        Dim r As LinkNode = Nothing
        For Each candidate As LinkNode In AllLinkNodes
            If Trim(candidate.MasterFileID) = Trim(mfID) Then
                r = candidate
                Exit For
            End If
        Next
        Return r
    End Function

#End Region

#Region "Name Tree Nodes Retrieval"

    ''' <summary>
    ''' Searches the direct children of the displayed Favorites branch rather than the saved list.
    ''' It skips nodes whose type is exactly MacroNode and compares trimmed IDs. It returns Nothing
    ''' if the tree, the branch or its children are missing, or if id is empty.
    ''' </summary>
    Public Function GetFavoriteNodeFromMasterfileID(ByVal id As String) As LinkNode
        If TheTree Is Nothing Then
            TheTree = EntryPoint._mainForm.treeMain
        End If
        If TheTree Is Nothing Then
            Return Nothing
        End If
        Dim fn As LinkNode = Nothing
        With Me
            If String.IsNullOrEmpty(id) Then Return fn
            If .FavoriteNodes Is Nothing Then Return fn

            Dim favRoot As TreeNode = .GetFavoriteRootNode(TheTree)
            If favRoot Is Nothing Then
                Return Nothing
            End If
            If favRoot.Nodes Is Nothing Then
                Return Nothing
            End If
            If favRoot.Nodes.Count = 0 Then
                Return Nothing
            End If
            For Each ln As LinkNode In favRoot.Nodes
                If ln.GetType Is GetType(MacroNode) Then
                    Continue For
                End If
                If Trim(ln.MasterFileID) = Trim(id) Then
                    fn = ln
                    Exit For
                End If
            Next
        End With
        Return fn

    End Function

    ''' <summary>
    ''' Unlike the lookup above, this one scans the saved list, not the tree. It considers only
    ''' entries whose type is exactly MacroNode and compares Text by exact, case-sensitive equality.
    ''' </summary>
    Public Function GetFavoriteMacroNodeFromText(ByVal mnText As String) As LinkNode
        Dim fn As LinkNode = Nothing

        With Me
            If .FavoriteNodes Is Nothing Then Return fn

            For Each ln As LinkNode In .FavoriteNodes
                If ln.GetType IsNot GetType(MacroNode) Then
                    Continue For
                End If
                If ln.Text = mnText Then
                    fn = ln
                    Exit For
                End If
            Next

        End With
        Return fn
    End Function

    ''' <summary>
    ''' Matches on display text anywhere in the tree and returns the first hit in pre-order. Any
    ''' node titled "Favorites" that comes earlier would be returned instead of the root.
    ''' </summary>
    Public Function GetFavoriteRootNode(ByVal theTreeView As TreeView) As TreeNode
        Dim AL As ArrayList = GetAllNodes(theTreeView)
        If AL Is Nothing Then Return Nothing
        For Each node As TreeNode In AL
            If node.Text = "Favorites" Then
                Return node
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Flattens the tree in pre-order, with each root followed by all of its descendants. For roots
    ''' A (with child A1) and B, the result is A, A1, B.
    ''' </summary>
    Public Function GetAllNodes(ByVal TV As TreeView) As ArrayList
        Dim r As New ArrayList
        Dim parentNode As TreeNode
        For Each parentNode In TV.Nodes
            r.Add(parentNode)
            ' Passing reset True starts a fresh collection for each root. AddRange copies the
            ' collected references into r before the next root's call replaces the collection.
            r.AddRange(getAllSubNodes(parentNode, True))
        Next
        Return r
    End Function

    ''' <summary>
    ''' This is a shared accumulator for the recursion: nested calls pass reset False and append to
    ''' the same Visual Basic Collection.
    ''' </summary>
    Private l As Collection
    Private Function getAllSubNodes(ByVal n As TreeNode, Optional ByVal reset As Boolean = False) As ICollection
        Dim node As TreeNode
        If reset Then
            l = New Collection()
        End If
        For Each node In n.Nodes
            l.Add(node)
            getAllSubNodes(node, False)
        Next node
        Return l
    End Function

#End Region

    ''' <summary>
    ''' The list is replaced rather than cleared, so code still holding the previous ArrayList keeps
    ''' its old contents.
    ''' </summary>
    Public Sub ClearFavorites()
        With Me
            .FavoriteNodes = New ArrayList
            If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
            .SettingsChanged = True

        End With

    End Sub

    ''' <summary>
    ''' Swaps the node with its predecessor by removing and reinserting it. For [A,B,C], moving C
    ''' (i=2) leaves [A,B] and then inserts at 1, giving [A,C,B]. Index 0 or -1 does nothing. The ln
    ''' argument is the object reinserted, replacing the stored entry that matched by Name.
    ''' </summary>
    Public Sub MoveUp(ByVal ln As LinkNode)
        Dim i As Integer
        If ln Is Nothing Then Return
        With Me

            i = .GetPositionIndexOfFavoriteNode(ln)
            Dim AL As ArrayList = .FavoriteNodes
            If i > 0 Then
                AL.RemoveAt(i)
                i = i - 1
                AL.Insert(i, ln)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True

            Else
                Return
            End If
            AL = Nothing
        End With


    End Sub

    ''' <summary>
    ''' With ct = Count-1, an index at or past ct means the node is already last. For [A,B,C],
    ''' moving A (i=0) leaves [B,C] and then inserts at 1, giving [B,A,C].
    ''' </summary>
    Public Sub MoveDown(ByVal ln As LinkNode)
        Dim i As Integer, ct As Integer
        If ln Is Nothing Then Return
        With Me
            i = .GetPositionIndexOfFavoriteNode(ln)
            Dim AL As ArrayList = .FavoriteNodes
            If i < 0 Then
                Return
            Else
                ct = AL.Count - 1
                If i >= ct Then
                    Return
                Else
                    AL.RemoveAt(i)
                    i = i + 1
                    AL.Insert(i, ln)
                    If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                    SettingsChanged = True

                End If
            End If
            AL = Nothing
        End With


    End Sub

    ''' <summary>
    ''' Only an index above 0 moves anything. A node already first, or one not found, is left alone.
    ''' </summary>
    Public Sub MoveToTop(ByVal ln As LinkNode)
        Dim i As Integer
        If ln Is Nothing Then Return
        With Me

            i = .GetPositionIndexOfFavoriteNode(ln)
            Dim AL As ArrayList = .FavoriteNodes
            If i > 0 Then
                AL.RemoveAt(i)
                AL.Insert(0, ln)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True

            Else
                Return
            End If
            AL = Nothing
        End With


    End Sub

    ''' <summary>
    ''' A node already last, or one not found, is left alone. Otherwise it is removed and appended
    ''' with Add.
    ''' </summary>
    Public Sub MoveToBottom(ByVal ln As LinkNode)
        Dim i As Integer, ct As Integer
        If ln Is Nothing Then Return
        With Me
            i = .GetPositionIndexOfFavoriteNode(ln)
            Dim AL As ArrayList = .FavoriteNodes
            If i < 0 Then
                Return
            Else
                ct = AL.Count - 1
                If i >= ct Then
                    Return
                Else
                    AL.RemoveAt(i)
                    AL.Add(ln)
                    If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                    SettingsChanged = True

                End If
            End If
            AL = Nothing
        End With

    End Sub

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Compares Name only. A LinkNode argument binds to the more specific overload below, which
    ''' applies the same rule.
    ''' </summary>
    Private Function IsAlreadyInFavorites(ByVal node As TreeNode) As Boolean
        If node Is Nothing Then Return False
        If FavoriteNodes IsNot Nothing Then
            For Each tn As TreeNode In FavoriteNodes
                If tn.Name = node.Name Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Function IsAlreadyInFavorites(ByVal Lnode As LinkNode) As Boolean
        If Lnode Is Nothing Then Return False
        If FavoriteNodes IsNot Nothing Then
            For Each tn As TreeNode In FavoriteNodes
                If tn.Name = Lnode.Name Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the zero-based index of the first entry whose Name matches, or -1 if ln is Nothing
    ''' or absent. For names [X,Y,Z], a node named Y gives 1.
    ''' </summary>
    Private Function GetPositionIndexOfFavoriteNode(ByVal ln As LinkNode) As Integer
        Dim i As Integer = -1, c As Integer
        If ln Is Nothing Then Return i
        With Me
            If .FavoriteNodes IsNot Nothing Then
                c = 0
                For Each tn As TreeNode In .FavoriteNodes
                    If tn.Name = ln.Name Then
                        i = c
                        Exit For
                    End If
                    c = c + 1

                Next
            End If

        End With

        Return i
    End Function

#End Region

End Class
