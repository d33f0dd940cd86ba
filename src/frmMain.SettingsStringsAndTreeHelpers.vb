' Turns form and tree state into delimited strings for saving, and turns a saved selection string
' back into checked tree nodes. The ten advanced searches go one by one through the large-string
' saver. Link nodes, the QuikPeek dictionaries, expanded nodes and checked nodes are flattened
' into "|"- or "#"-joined strings. SelectSelectedNodes does the reverse by splitting a "#" string
' and checking the matching link nodes. Every tree walk goes through GetAllNodes, which builds a
' depth-first flat list with getAllSubNodes and its static collection, and the other helpers
' filter that list.
Imports System.Text
Imports System.Collections.Generic
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.QSSNETDatabases

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

    ''' <summary>
    ''' Saves ten advanced-search slots, each under the GENERAL section with its own key and name.
    ''' HasAdvancedSearchChangedX is set after all ten calls. asChanged is overwritten by each call,
    ''' so only the last result is ever held.
    ''' </summary>
    Friend Sub SaveAdvancedSearchesX()
        Dim asChanged As Boolean
        Dim lsVal As String = Nothing
        lsVal = SettingsAdvancedSearch1XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx1", lsVal, "AdvancedSearchValx1")

        lsVal = SettingsAdvancedSearch2XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx2", lsVal, "AdvancedSearchValx2")

        lsVal = SettingsAdvancedSearch3XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx3", lsVal, "AdvancedSearchValx3")

        lsVal = SettingsAdvancedSearch4XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx4", lsVal, "AdvancedSearchValx4")

        lsVal = SettingsAdvancedSearch5XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx5", lsVal, "AdvancedSearchValx5")

        lsVal = SettingsAdvancedSearch6XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx6", lsVal, "AdvancedSearchValx6")

        lsVal = SettingsAdvancedSearch7XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx7", lsVal, "AdvancedSearchValx7")

        lsVal = SettingsAdvancedSearch8XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx8", lsVal, "AdvancedSearchValx8")

        lsVal = SettingsAdvancedSearch9XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx9", lsVal, "AdvancedSearchValx9")

        lsVal = SettingsAdvancedSearch10XValue
        asChanged = EntryPoint._MyLargeStringSaver.SaveLargeStringSetting("GENERAL", "ADVSEARCHVAx10", lsVal, "AdvancedSearchValx10")

        HasAdvancedSearchChangedX = True
    End Sub


    ''' <summary>
    ''' Returns the link nodes from _LinkNodes whose MasterFileID is not blank, in their original
    ''' order. The array grows by one per match through ReDim Preserve. If nothing matches it is
    ''' never allocated, so the caller gets Nothing rather than an empty array.
    ''' </summary>
    Private Function getDataFormLinks() As LinkNode()
        'Load up the array and count at the same time
        Dim i As Integer = 0
        Dim lnArr() As LinkNode = Nothing
        For Each LN As LinkNode In _LinkNodes
            If Trim(LN.MasterFileID).Length > 0 Then
                ReDim Preserve lnArr(i)
                lnArr(i) = LN
                i += 1
            End If
        Next
        Return lnArr

    End Function

    ''' <summary>
    ''' Joins the trimmed MasterFileIDs of a window of up to count links, starting at startIdx, with
    ''' "|". Positions past the end of the array are skipped. For example, IDs A, B, C with startIdx
    ''' 1 and count 5 give "B|C". A Nothing array returns Nothing, while a count of 0 returns an
    ''' empty string.
    ''' </summary>
    Private Function getDataFormLinkIDStringForSaving(ByVal theLinks() As LinkNode, ByVal startIdx As Integer, ByVal count As Integer) As String
        getDataFormLinkIDStringForSaving = Nothing


        Dim sb As New Text.StringBuilder

        If theLinks Is Nothing Then Return Nothing

        For i As Integer = 0 To count - 1
            If i + startIdx <= UBound(theLinks) Then
                sb.Append(Trim(theLinks(i + startIdx).MasterFileID))
                sb.Append("|")
            End If
        Next
        ' Drops the trailing "|" that the loop leaves after the last ID.
        If sb.Length > 0 Then
            sb.Remove(sb.Length - 1, 1)
        End If

        getDataFormLinkIDStringForSaving = sb.ToString

    End Function

    ''' <summary>
    ''' Joins the column-order dictionary keys with "|", in the dictionary's enumeration order. With
    ''' no keys the result stays Nothing, and the VB Trim turns it into an empty string.
    ''' </summary>
    Private Function GetQuikPeekColumnOrderDictionaryKeysString() As String
        Dim s As Dictionary(Of String, String).KeyCollection = SettingsQuikPeekColumnOrderDictionary.Keys
        Dim sb As New StringBuilder
        GetQuikPeekColumnOrderDictionaryKeysString = Nothing

        For Each si As String In s
            sb.Append(si & "|")
        Next

        If sb.Length > 0 Then
            sb.Remove(sb.Length - 1, 1)
            GetQuikPeekColumnOrderDictionaryKeysString = sb.ToString
        End If

        Return Trim(GetQuikPeekColumnOrderDictionaryKeysString)
    End Function

    ''' <summary>
    ''' Same join as the column-order version, but over the column-width dictionary's keys.
    ''' </summary>
    Private Function GetQuikPeekColumnWidthDictionaryKeysString() As String
        Dim s As Dictionary(Of String, String).KeyCollection = SettingsQuikPeekColumnWidthDictionary.Keys
        Dim sb As New StringBuilder
        GetQuikPeekColumnWidthDictionaryKeysString = Nothing

        For Each si As String In s
            sb.Append(si & "|")
        Next

        If sb.Length > 0 Then
            sb.Remove(sb.Length - 1, 1)
            GetQuikPeekColumnWidthDictionaryKeysString = sb.ToString
        End If

        Return Trim(GetQuikPeekColumnWidthDictionaryKeysString)
    End Function

    ''' <summary>
    ''' Returns the text before the first "#", so "Col1#120" gives "Col1". The value must contain
    ''' "#". Otherwise IndexOf gives -1 and Substring throws.
    ''' </summary>
    Private Function GetKeyPartFromQPDicValueString(ByVal theValueString As String) As String
        If theValueString Is Nothing Then Return Nothing

        Dim iHash As Integer = theValueString.IndexOf("#")
        Return theValueString.Substring(0, iHash)
    End Function

    ''' <summary>
    ''' Builds one "key#value" string per column-order entry. The array is sized to the dictionary's
    ''' Count, so an empty dictionary gives a zero-length array, not Nothing.
    ''' </summary>
    Private Function GetArrayOfQuikPeekColumnOrderDictionaryEntryStrings() As String()
        Dim theArray() As String = New String(0 To SettingsQuikPeekColumnOrderDictionary.Count - 1) {}
        Dim theEntry As String = Nothing
        Dim i As Integer = 0
        For Each kvp As KeyValuePair(Of String, String) In SettingsQuikPeekColumnOrderDictionary
            'If the Value already contains the delimiter, use it as the entry
            If kvp.Value.Contains("#") Then
                theEntry = kvp.Value
            Else
                theEntry = kvp.Key & "#" & kvp.Value
            End If

            theArray(i) = theEntry
            i += 1
        Next
        Return theArray
    End Function

    ''' <summary>
    ''' Same entry building as the column-order version, applied to the QuikPeek dimensions
    ''' dictionary.
    ''' </summary>
    Private Function GetArrayOfQuikPeekDimensionDictionaryEntryStrings() As String()
        Dim theArray() As String = New String(0 To SettingsQuikPeekDimensionsDictionary.Count - 1) {}
        Dim theEntry As String = Nothing
        Dim i As Integer = 0
        For Each kvp As KeyValuePair(Of String, String) In SettingsQuikPeekDimensionsDictionary
            'If the Value already contains the delimiter, use it as the entry
            If kvp.Value.Contains("#") Then
                theEntry = kvp.Value
            Else
                theEntry = kvp.Key & "#" & kvp.Value
            End If

            theArray(i) = theEntry
            i += 1
        Next
        Return theArray
    End Function

    ''' <summary>
    ''' Same entry building again, for the column-width dictionary. A value that already holds "#"
    ''' is kept unchanged.
    ''' </summary>
    Private Function GetArrayOfQuikPeekColumnWidthDictionaryEntryStrings() As String()
        Dim theArray() As String = New String(0 To SettingsQuikPeekColumnWidthDictionary.Count - 1) {}
        Dim theEntry As String = Nothing
        Dim i As Integer = 0
        For Each kvp As KeyValuePair(Of String, String) In SettingsQuikPeekColumnWidthDictionary
            If kvp.Value.Contains("#") Then
                theEntry = kvp.Value
            Else
                theEntry = kvp.Key & "#" & kvp.Value
            End If

            theArray(i) = theEntry

            i += 1
        Next
        Return theArray
    End Function

    ''' <summary>
    ''' Collects the Tag of each expanded node that GetTopOrSub marks "T" and joins the tags with
    ''' "#". It returns Nothing when no node is expanded. It returns an empty string when expanded
    ''' nodes exist but none are marked "T".
    ''' </summary>
    Private Function GetExpandedNodesString() As String
        Dim expandedNodes() As System.Windows.Forms.TreeNode = Nothing

        'Expanded Nodes
        expandedNodes = GetExpandedNodes(treeMain)
        If expandedNodes Is Nothing Then Return Nothing


        Dim sb As New Text.StringBuilder

        For Each tn As TreeNode In expandedNodes
            If GetTopOrSub(tn) = "T" Then
                If tn.Checked = True Or tn.IsExpanded = True Then
                    sb.Append(CStr(tn.Tag) & "#")
                End If
            End If
        Next

        If sb.Length > 0 Then
            sb.Remove(sb.Length - 1, 1)
        End If

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Builds the saved selection: the trimmed MasterFileID of each checked LinkNode that
    ''' GetTopOrSub marks "S", joined with "#". For example, ID 12 under Favorites and ID 40
    ''' elsewhere give "*12#40".
    ''' </summary>
    Private Function GetSelectedNodesString() As String

        Dim sb As Text.StringBuilder
        Dim selectedNodes() As System.Windows.Forms.TreeNode = GetCheckedNodes(treeMain)

        'Selected Nodes, but only those that are data form links
        If selectedNodes Is Nothing Then Return Nothing

        sb = New Text.StringBuilder

        For Each tn As System.Windows.Forms.TreeNode In selectedNodes
            If GetTopOrSub(tn) = "S" Then
                Dim link As LinkNode = TryCast(tn, LinkNode)
                If link Is Nothing Then Continue For
                Dim MasterFileID As String = Trim(link.MasterFileID)

                ' A link without a parent is left out. A link whose parent's text is "Favorites"
                ' gets a "*" prefix, so a favorite stays distinct from the same ID under another
                ' parent.
                If link.Parent IsNot Nothing Then
                    If link.Parent.Text = "Favorites" Then
                        sb.Append("*" & MasterFileID & "#")
                    Else
                        sb.Append(MasterFileID & "#")
                    End If
                End If
            End If
        Next

        If sb.Length > 0 Then
            sb.Remove(sb.Length - 1, 1)
        End If

        Return sb.ToString


    End Function


    ''' <summary>
    ''' Linear search of the depth-first node list. It returns the first node whose FullPath matches
    ''' exactly, or Nothing. FullPath is built with the tree's PathSeparator, so fullpath must use
    ''' the same separator.
    ''' </summary>
    Private Function getNodeFromFullPath(ByVal TV As TreeView, ByVal fullpath As String) As TreeNode
        Dim _Nodes As ArrayList = GetAllNodes(TV)
        Dim _TreeNode As TreeNode = Nothing
        For Each Node As TreeNode In _Nodes
            If Node.FullPath = fullpath Then
                _TreeNode = Node
                Exit For
            End If
        Next
        Return _TreeNode
    End Function

    ''' <summary>
    ''' Returns the first node, in depth-first order, whose Tag converts to a string equal to tag,
    ''' or Nothing when none matches.
    ''' </summary>
    Private Function getNodeFromTag(ByVal TV As TreeView, ByVal tag As String) As TreeNode
        Dim _Nodes As ArrayList = GetAllNodes(TV)
        Dim _TreeNode As TreeNode = Nothing
        For Each Node As TreeNode In _Nodes
            If CStr(Node.Tag) = tag Then
                _TreeNode = Node
                Exit For
            End If
        Next
        Return _TreeNode
    End Function

    ''' <summary>
    ''' Restores a selection string such as the one GetSelectedNodesString produces. Each
    ''' "#"-separated part is looked up with getLinkNodeFromMasterFileID, then the node found is
    ''' checked and its parent expanded so it is visible. Nothing or an empty string returns without
    ''' changing the tree.
    ''' </summary>
    Private Sub SelectSelectedNodes(ByVal selectedNodes As String)
        If selectedNodes Is Nothing Then Return
        If selectedNodes.Length = 0 Then Return

        Dim _Nodes As ArrayList
        Dim theSelectedNodes() As String = Split(selectedNodes, "#")
        _Nodes = GetAllNodes(treeMain)


        ' Both branches do the same work: check the found node and expand its parent. Any node
        ' found must have a parent, because Parent.IsExpanded is read without a null test.
        If treeMain.CheckBoxes Then
            For Each s As String In theSelectedNodes

                Dim theNode As LinkNode = Nothing
                theNode = getLinkNodeFromMasterFileID(s)

                If theNode IsNot Nothing Then
                    theNode.Checked = True
                    If theNode.Parent.IsExpanded = False Then
                        theNode.Parent.Expand()
                    End If

                End If

            Next
        Else

            For Each s As String In theSelectedNodes

                Dim theNode As LinkNode = Nothing
                Dim _Bold As Boolean = False
                theNode = getLinkNodeFromMasterFileID(s)

                If theNode IsNot Nothing Then
                    theNode.Checked = True

                    If theNode.Parent.IsExpanded = False Then
                        theNode.Parent.Expand()
                    End If

                End If

            Next
        End If

    End Sub

    Private Sub LoadMultiselectoption(ByVal checked As Boolean)

        tsmMultiSelect.Checked = checked

    End Sub

    Private Sub LoadAddToGridOption(ByVal checked As Boolean)

        chkAddToGrid.Checked = checked

    End Sub

    ''' <summary>
    ''' Returns every checked node in depth-first order, growing the array one slot per match. It
    ''' returns Nothing, not an empty array, when none are checked, and callers test for that.
    ''' </summary>
    Private Function GetCheckedNodes(ByVal TV As TreeView) As TreeNode()
        Dim _Nodes As ArrayList
        Dim i As Integer = 0
        Dim _tnArr() As TreeNode = Nothing
        _Nodes = GetAllNodes(TV)
        For Each Node As TreeNode In _Nodes
            If Node.Checked Then
                ReDim Preserve _tnArr(i)
                _tnArr(i) = Node
                i = i + 1
            End If
        Next
        Return _tnArr
    End Function

    ''' <summary>
    ''' Narrows the checked nodes to LinkNode instances with a non-blank MasterFileID. It returns
    ''' Nothing when there are no checked nodes or when none of them qualify.
    ''' </summary>
    Private Function GetCheckedLinks(ByVal TV As TreeView) As LinkNode()
        Dim _tnArr() As TreeNode
        Dim i As Integer = 0
        Dim _lnArr() As LinkNode = Nothing

        _tnArr = GetCheckedNodes(TV)

        If _tnArr Is Nothing Then Return Nothing

        For Each Node As TreeNode In _tnArr
            Dim lNode As LinkNode = TryCast(Node, LinkNode)
            If lNode Is Nothing Then
                Continue For
            Else
                If Not String.IsNullOrEmpty(Trim(lNode.MasterFileID)) Then
                    ReDim Preserve _lnArr(i)
                    _lnArr(i) = Node
                    i = i + 1
                End If
            End If
        Next

        Return _lnArr

    End Function

    ''' <summary>
    ''' Returns every expanded node in depth-first order, or Nothing when none are expanded.
    ''' GetExpandedNodesString relies on that Nothing.
    ''' </summary>
    Private Function GetExpandedNodes(ByVal TV As TreeView) As TreeNode()
        Dim _Nodes As ArrayList
        Dim i As Integer = 0
        Dim _tnArr() As TreeNode = Nothing
        _Nodes = GetAllNodes(TV)
        For Each Node As TreeNode In _Nodes
            If Node.IsExpanded Then
                ReDim Preserve _tnArr(i)
                _tnArr(i) = Node
                i = i + 1
            End If
        Next
        Return _tnArr
    End Function

    ''' <summary>
    ''' Flattens the tree into parent-before-children order. Passing reset True for each root clears
    ''' the static collection in getAllSubNodes. AddRange copies that root's descendants into
    ''' allNodes before the next root replaces the collection.
    ''' </summary>
    Private Function GetAllNodes(ByVal TV As TreeView) As ArrayList
        Dim allNodes As New ArrayList
        For Each n As TreeNode In TV.Nodes
            allNodes.Add(n)
            allNodes.AddRange(getAllSubNodes(n, True))
        Next
        Return allNodes
    End Function

    ''' <summary>
    ''' Recursively appends descendants to a Static collection shared by every call. The recursive
    ''' calls omit reset so they add to the same collection, and their return values are ignored. A
    ''' top-level caller must pass reset True, or nodes from an earlier walk stay in the result.
    ''' </summary>
    Private Function getAllSubNodes(ByVal n As TreeNode, Optional ByVal reset As Boolean = False) As System.Collections.ICollection
        Static SubNodes As Collection = New Collection()

        If reset = True Then SubNodes = New Collection()

        For Each sn As TreeNode In n.Nodes
            SubNodes.Add(sn)
            getAllSubNodes(sn)
        Next
        Return SubNodes
    End Function

End Class
