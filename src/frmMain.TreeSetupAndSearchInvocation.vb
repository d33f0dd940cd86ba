' Builds the main form's navigation tree from category-coded link records, ties a status-bar
' progress bar to global progress events, puts icons on menus and the toolbar, and runs employee
' searches into the results grid. SetupTree places nodes one level at a time, using
' getGroupLinkNodeFromID to find each parent among the nodes already added, and then prunes empty
' groups. The two Invoke methods share _Employees, _IsSearching and the cumulative-mode flag. They
' fetch records, merge them into or replace the held array, sort it by name, and then either
' report that nothing new arrived or rebuild the grid and the employee pool. The progress handlers
' swap their own subscriptions, so only one phase listens at a time.
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.TELTANORNetDatabases


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private Functions - Utility"
	 
    ''' <summary>
    ''' Walks an array of tree nodes and passes each node whose Tag string GetTopOrSub classifies as
    ''' "S" to the single-node overload of this method. A Nothing or empty array returns at once,
    ''' and nodes with any other classification are skipped.
    ''' </summary>
    Private Sub LoadDataFormForNodes(ByVal nodes() As TreeNode)

        If nodes Is Nothing Then
            Exit Sub
        End If

        If nodes.Length <= 0 Then
            Exit Sub
        End If

        Dim theNode As TreeNode

        For Each theNode In nodes
            If GetTopOrSub(CStr(theNode.Tag)) = "S" Then LoadDataFormForNodes(theNode)
        Next

    End Sub

    ''' <summary>
    ''' Sets the terminated-employees checkbox from the "GETEMX" security setting. The box is
    ''' checked only when the setting's first character is "I" (Mid is 1-based, so Mid(x,1,1) is
    ''' that character) and unchecked for any other first character.
    ''' </summary>
    Private Sub PreCheckTermFlag()
        Dim mystr As String

        mystr = _SecuritySettings("GETEMX")

        If Mid(mystr, 1, 1) = "I" Then
            Me.chkTerminated.Checked = True
        Else
            Me.chkTerminated.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Subscribes only to StartProgress; StartProgressInStatusBar attaches the other progress
    ''' events later. AddHandler does not de-duplicate, so calling this twice would make the start
    ''' handler run once per attachment.
    ''' </summary>
    Private Sub RegisterEventDelegates()
        'Register with Global Status Event (s)
        	 
        AddHandler _SSCB.StartProgress, AddressOf StartProgressInStatusBar
        
    End Sub

    ''' <summary>
    ''' Moves the status-bar bar to the reported value and ignores msg. The value must lie within
    ''' the bar's Minimum and Maximum, or the ToolStripProgressBar setter throws. This handler is
    ''' attached only between a StartProgress and the next CloseProgress.
    ''' </summary>
    Private Sub UpdateProgressinStatusBar(ByVal sender As Object, ByVal progress As Integer, ByVal msg As String)

        Me.tspProgress.Value = progress

    End Sub

    Private Sub StartProgressInStatusBar(ByVal sender As Object)
        ' Detaches itself first, so a second StartProgress before CloseProgress does nothing, and
        ' then listens for Progress and CloseProgress. This keeps exactly one set of handlers
        ' attached: either Start alone, or Close plus Progress.
        RemoveHandler _SSCB.StartProgress, AddressOf StartProgressInStatusBar
         
        AddHandler _SSCB.CloseProgress, AddressOf CloseProgressInStatusBar
        AddHandler _SSCB.Progress, AddressOf UpdateProgressinStatusBar

        Me.tspProgress.Visible = True

    End Sub

    Private Sub CloseProgressInStatusBar(ByVal sender As Object)
        ' Mirrors the start handler: it drops the Close and Progress subscriptions and re-arms
        ' StartProgress so the next operation can show the bar again. Hiding the bar leaves its
        ' Value where the last Progress event put it.
        RemoveHandler _SSCB.CloseProgress, AddressOf CloseProgressInStatusBar
        RemoveHandler _SSCB.Progress, AddressOf UpdateProgressinStatusBar

        AddHandler _SSCB.StartProgress, AddressOf StartProgressInStatusBar
        Me.tspProgress.Visible = False
    End Sub

    Private Sub SetUpOtherIcons()

        ' Cached in a field instead of assigned to a control; it uses the same selector icon that
        ' tsmSelectHighlighted and tsbSelect receive.
        _EmployeeIcon = TELTANORGlobal.GetTELTANORIcon("icoQSSPERRPTSELECTOR24").ToBitmap

        With Me

            ' The favourites and macros menus get the same seven icons in the same order (add, to
            ' top, up, down, to bottom, remove, clear), so the two lists look alike.
            .tsmAddToFavorites.Image = TELTANORGlobal.GetTELTANORIcon("icoADDROW16").ToBitmap
            .tsmMoveFavouriteToTop.Image = TELTANORGlobal.GetTELTANORIcon("icoORDERDS16").ToBitmap
            .tsmMoveUp.Image = TELTANORGlobal.GetTELTANORIcon("icoMOVEROWUP16").ToBitmap
            .tsmMoveDown.Image = TELTANORGlobal.GetTELTANORIcon("icoMOVEROWDOWN16").ToBitmap
            .tsmMoveBottom.Image = TELTANORGlobal.GetTELTANORIcon("icoNETWORKDOWNLOAD216").ToBitmap
            .tsmRemoveFromFavourites.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE16").ToBitmap
            .tsmClearFavorites.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE16").ToBitmap

            .tsmAddToMacro.Image = TELTANORGlobal.GetTELTANORIcon("icoADDROW16").ToBitmap
            .tsmMacrosMoveToTop.Image = TELTANORGlobal.GetTELTANORIcon("icoORDERDS16").ToBitmap
            .tsmMacrosMoveUp.Image = TELTANORGlobal.GetTELTANORIcon("icoMOVEROWUP16").ToBitmap
            .tsmMacrosMoveDown.Image = TELTANORGlobal.GetTELTANORIcon("icoMOVEROWDOWN16").ToBitmap
            .tsmMacrosMoveToBottom.Image = TELTANORGlobal.GetTELTANORIcon("icoNETWORKDOWNLOAD216").ToBitmap
            .tsmMacrosRemoveFromMacros.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE16").ToBitmap
            .tsmMacrosClearMacros.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE16").ToBitmap

            ' The navigation menu items repeat the tooltips and icons that SetupToolbar gives the
            ' tsbFirst to tsbLast buttons.
            .tsmFirst.ToolTipText = "First employee"
            .tsmFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap

            .tsmNext.ToolTipText = "Next employee"
            .tsmNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap

            .tsmPrevious.ToolTipText = "Previous employee"
            .tsmPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap

            .tsmLast.ToolTipText = "Last employee"
            .tsmLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

        End With

    End Sub

    ''' <summary>
    ''' Menu icons come by two routes: direct Image assignment from GetTELTANORIcon, and
    ''' modGlobal.SetupMenuAndButton, which receives only an icon name for the recent-jobs and
    ''' logging items.
    ''' </summary>
    Private Sub SetupMenuIcons()


        With Me
            ' TELTANORGlobal is written here with its full namespace and elsewhere through the
            ' file's Imports; both forms name the same class.
            .mnuClearSettings.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTRASH24").ToBitmap
            .tsmSearchByExternalRef.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPASTE24").ToBitmap
            .tsmSearchByName.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFONT24").ToBitmap
            .tsmSearchBySSN.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATERAWNOGROUP24").ToBitmap
            .tsmAdvancedSearch.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap

            .mnuShowStatus.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap
            .mnuExit.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

            .tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
            .tsmSelectHighlighted.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERRPTSELECTOR24").ToBitmap
            .tsmClearGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
            .tsmSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERPAYQUERY24").ToBitmap
            .tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

            modGlobal.SetupMenuAndButton(.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
            
            'production support
            modGlobal.SetupMenuAndButton(ShowJobScript, Nothing, "icoVIEWJOB24", Nothing)

            ' The server call log items and the status log items use the same three icons for
            ' view, turn on and delete.
            modGlobal.SetupMenuAndButton(tsmViewServerCallLog, Nothing, "icoSEARCHNOTEPAD16", Nothing)
            modGlobal.SetupMenuAndButton(tsmTurnOnServerCallLogging, Nothing, "icoNOTEPAD16", Nothing)
            modGlobal.SetupMenuAndButton(tsmDeleteServerCallLog, Nothing, "icoDELETE16", Nothing)

            modGlobal.SetupMenuAndButton(Me.tsmViewStatusLog, Nothing, "icoSEARCHNOTEPAD16", Nothing)
            modGlobal.SetupMenuAndButton(Me.tsmTurnOnStatusLogging, Nothing, "icoNOTEPAD16", Nothing)
            modGlobal.SetupMenuAndButton(Me.tsmDeleteStatusLog, Nothing, "icoDELETE16", Nothing)

        End With


    End Sub

    ''' <summary>
    ''' These tooltips only display shortcut text (F3, Ctrl+F1, F4, Shift+F11); setting them does
    ''' not bind any key. tsbAdvancedSearch gets the same icon as tsmAdvancedSearch but no tooltip.
    ''' </summary>
    Private Sub SetupToolbar()
         
        tsbAdvancedSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
        tsbSearch.ToolTipText = "Search [F3]"
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap

        tsbClearGrid.ToolTipText = "Clear search results - [Ctrl+F1]"
        tsbClearGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap

        tsbSelect.ToolTipText = "Select Highlighted - F4"
        tsbSelect.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSPERRPTSELECTOR24").ToBitmap

        tsbGridOutput.ToolTipText = "Grid Output - Shift + F11 "
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        tsbFirst.ToolTipText = "First employee"
        tsbFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap

        tsbNext.ToolTipText = "Next employee"
        tsbNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap

        tsbPrevious.ToolTipText = "Previous employee"
        tsbPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap

        tsbLast.ToolTipText = "Last employee"
        tsbLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

    End Sub

    Private Sub GridOutput()

        grdResults.OutputGrid()

    End Sub

    Private Sub HandleMenu(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal Tag As String)
    End Sub

    ''' <summary>
    ''' Finds a group node by its identifier, which is its deepest non-blank category: Category_3 if
    ''' set, else Category_2, else Category_1. For example, a group with categories "PAY", "TAX", ""
    ''' has the ID "TAX", so a lookup of "PAY" does not match it. Only LinkNode objects with
    ''' RecordType "G" qualify. The first match in GetAllNodes order wins, and the result is Nothing
    ''' when none match, so the parent must already be in the tree when this is called.
    ''' </summary>
    Private Function getGroupLinkNodeFromID(ByVal TV As TreeView, ByVal id As String) As LinkNode
        Dim alNodes As ArrayList
        Dim theNode As LinkNode

        Dim vGroupNode As TreeNode
        Dim myCategory As String

        alNodes = GetAllNodes(TV)

        theNode = Nothing
        myCategory = Nothing

        For Each vGroupNode In alNodes
            ' The type test is exact, so an object derived from LinkNode fails GetType Is and is
            ' skipped.
            If vGroupNode.GetType Is GetType(LinkNode) Then
                theNode = vGroupNode
                If theNode.RecordType = "G" Then

                    ' Because of Trim, a category that holds only spaces counts as blank.
                    If Trim(theNode.Category_3).Length = 0 Then
                        If Trim(theNode.Category_2).Length = 0 Then
                            myCategory = theNode.Category_1
                        Else
                            myCategory = theNode.Category_2
                        End If
                    Else
                        myCategory = theNode.Category_3
                    End If

                    If myCategory = id Then
                        Return theNode
                    End If
                End If
            End If
        Next

        Return Nothing
    End Function

    Private Sub SetupTree(ByVal showIcons As Boolean)
  
    End Sub

    ''' <summary>
    ''' Rebuilds treeMain from the _LinkNodes field. Each record's depth comes from which of its
    ''' categories are blank. Nodes are inserted level by level, groups before forms, because
    ''' getGroupLinkNodeFromID can only find a parent that is already in the tree. A record whose
    ''' parent is never found, or a form that ShouldLinkNodeBeDisplayed rejects, is dropped without
    ''' notice.
    ''' </summary>
    Private Sub SetupTree(ByVal linkNodes() As LinkNode, ByVal showIcons As Boolean)
        Dim theLinkNode As LinkNode
        Dim alTopLevel As ArrayList
        Dim alSecondLevel As ArrayList
        Dim alThirdLevel As ArrayList
        Dim nodeRemoved As Boolean
        Dim theParentNode As TreeNode = Nothing

        ' Clearing first means every rebuild starts empty; if _LinkNodes is Nothing, the tree
        ' stays empty.
        treeMain.Nodes.Clear()

        If _LinkNodes Is Nothing Then
            Exit Sub
        End If

        alTopLevel = New ArrayList
        alSecondLevel = New ArrayList
        alThirdLevel = New ArrayList

        With treeMain

            For Each aLinkNode As LinkNode In _LinkNodes
                ' The level comes from the blanks: both Category_2 and Category_3 blank makes a
                ' top record, only Category_3 blank makes a second-level one, and any non-blank
                ' Category_3 makes a third-level one, even when Category_2 is blank.
                If Trim(aLinkNode.Category_2).Length = 0 AndAlso Trim(aLinkNode.Category_3).Length = 0 Then
                    alTopLevel.Add(aLinkNode)
                ElseIf Trim(aLinkNode.Category_3).Length = 0 Then
                    alSecondLevel.Add(aLinkNode)
                Else
                    alThirdLevel.Add(aLinkNode)
                End If
            Next

            ' Top-level groups go straight into the root. A top-level form has no root slot and
            ' goes under the group whose ID equals its Category_1.
            For Each topGroup As LinkNode In alTopLevel
                If topGroup.RecordType = "G" Then
                    .Nodes.Add(topGroup)
                End If
            Next

            For Each topForm As LinkNode In alTopLevel
                If topForm.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(topForm) Then
                    theParentNode = getGroupLinkNodeFromID(treeMain, topForm.Category_1)
                    If theParentNode IsNot Nothing Then
                        theParentNode.Nodes.Add(topForm)
                    End If
                End If
            Next

            ' Example: a top group ("PAY","","") has the ID "PAY". A second group ("PAY","TAX","")
            ' is looked up by its Category_1 "PAY", nests under that group and takes the ID "TAX".
            ' A second form ("PAY","TAX","") then finds that group through its Category_2 "TAX".
            ' Third-level groups look up Category_2 and third-level forms look up Category_3 in
            ' the same way.
            For Each secondGroup As LinkNode In alSecondLevel
                If secondGroup.RecordType = "G" Then
                    theParentNode = getGroupLinkNodeFromID(treeMain, secondGroup.Category_1)
                    If theParentNode IsNot Nothing Then
                        theParentNode.Nodes.Add(secondGroup)
                    End If
                End If
            Next

            For Each secondForm As LinkNode In alSecondLevel
                If secondForm.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(secondForm) Then
                    theParentNode = getGroupLinkNodeFromID(treeMain, secondForm.Category_2)
                    If theParentNode IsNot Nothing Then
                        theParentNode.Nodes.Add(secondForm)
                    End If
                End If
            Next

            For Each thirdGroup As LinkNode In alThirdLevel
                If thirdGroup.RecordType = "G" Then
                    theParentNode = getGroupLinkNodeFromID(treeMain, thirdGroup.Category_2)
                    If theParentNode IsNot Nothing Then
                        theParentNode.Nodes.Add(thirdGroup)
                    End If
                End If
            Next

            For Each thirdForm As LinkNode In alThirdLevel
                If thirdForm.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(thirdForm) Then
                    theParentNode = getGroupLinkNodeFromID(treeMain, thirdForm.Category_3)
                    If theParentNode IsNot Nothing Then
                        theParentNode.Nodes.Add(thirdForm)
                    End If
                End If
            Next

        End With

        ' Remove empty groups until none are left
        Do
            ' Each pass removes at most one node and then starts over, because removing from a
            ' TreeNodeCollection invalidates a running For Each. Empty root nodes are removed
            ' whatever their type. Second-level nodes are removed only if they are empty groups,
            ' so forms stay. Removing a second-level group can leave its root empty, and the next
            ' pass catches that. Third-level groups are not examined.
            nodeRemoved = False
            Try
                For Each topNode As TreeNode In treeMain.Nodes
                    If topNode.Nodes.Count = 0 Then
                        treeMain.Nodes(topNode.Index).Remove()
                        nodeRemoved = True
                        Exit For
                    End If

                    ' Exit For here leaves only the inner loop, so the outer enumeration resumes
                    ' over a changed collection. Any exception this raises is swallowed by the
                    ' Catch, and because nodeRemoved is already True, the whole pass repeats.
                    For Each subNode As TreeNode In topNode.Nodes
                        If subNode.Nodes.Count = 0 Then
                            ' Every node at this depth was inserted as a LinkNode, so the cast
                            ' holds.
                            theLinkNode = CType(topNode.Nodes(subNode.Index), LinkNode)
                            If theLinkNode.RecordType = "G" Then
                                topNode.Nodes(subNode.Index).Remove()
                                nodeRemoved = True
                                Exit For
                            End If
                        End If
                    Next
                Next
            Catch ex As Exception
            End Try
        Loop While nodeRemoved

        ' Expands the whole tree so that every surviving group is open after a rebuild.
        treeMain.ExpandAll()

    End Sub

    ''' <summary>
    ''' Fetches the employees named in theEmployeeList's list file for the district and shows them.
    ''' It follows the same steps as InvokeSearch, but it also suppresses the loading of multiple
    ''' dataforms while the grid is refilled, and it never relaunches the advanced search.
    ''' </summary>
    Private Sub InvokeEmployeeListSearch(ByVal theDistrict As String, ByVal theEmployeeList As Employee.EMPLOYEE_LIST)
        Dim LastNdx As Integer
        Dim tmpEmployees() As Employee.EMP_DATA
        Dim theNewEmployees() As Employee.EMP_DATA = Nothing
        Dim searchTotal As Integer

        ' _IsSearching is True only across the fetch, merge and sort; it is cleared before any UI
        ' update below.
        _IsSearching = True

        tmpEmployees = Employee.GetEmployeesInList(_MySocketProxy, theDistrict, theEmployeeList.ListFileName)

        ' searchTotal counts everything the server returned, before GetNewEmployees filters it;
        ' the messages below compare this total with the count of new records.
        searchTotal = 0

        If tmpEmployees IsNot Nothing Then
            searchTotal = tmpEmployees.Length
        End If


        ' In cumulative mode, only the records that GetNewEmployees returns are appended. For
        ' example, with 5 held and 3 new, LastNdx is 5, ReDim Preserve sets the upper bound to 7
        ' (8 elements), and Array.Copy fills indices 5 to 7. In other modes the result replaces
        ' the array, even when it is Nothing.
        If IsCumulativeSearchMode Then
            theNewEmployees = GetNewEmployees(tmpEmployees)
            If theNewEmployees IsNot Nothing Then
                If _Employees IsNot Nothing Then
                    LastNdx = _Employees.Length
                    ReDim Preserve _Employees(LastNdx + theNewEmployees.Length - 1)
                    Array.Copy(theNewEmployees, 0, _Employees, LastNdx, theNewEmployees.Length)
                Else
                    _Employees = theNewEmployees
                End If
            End If
        Else
            _Employees = tmpEmployees
        End If

        ' The array is re-sorted by name after any change, so appended records mix in among the
        ' existing ones instead of staying at the end. When a cumulative search adds nothing, the
        ' existing order is kept.
        If _Employees IsNot Nothing Then
            If Not IsCumulativeSearchMode Then
                Array.Sort(_Employees, New Employee.EmployeeSorterByName)
            Else
                If theNewEmployees IsNot Nothing Then
                    Array.Sort(_Employees, New Employee.EmployeeSorterByName)
                End If
            End If
        End If

        _IsSearching = False

        If _Employees IsNot Nothing Then
            ' A cumulative search that added nothing leaves the grid as it is and only reports. If
            ' exactly one record came back, its existing row is looked up and selected; a negative
            ' index from getGridRowForEmployee leaves the selection alone. Exit Sub then skips the
            ' grid rebuild.
            If IsCumulativeSearchMode And theNewEmployees Is Nothing Then

                Try
                    ' CloseProgress is wrapped in Try so that a failure there cannot stop the
                    ' message that follows.
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception
                End Try

                If searchTotal = 0 Then
                    MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation)
                    _mainForm.DisplayStatus("No records found")
                Else
                    _mainForm.DisplayStatus("Search complete. " & searchTotal.ToString & " record(s) found are already displayed.")
                    If searchTotal = 1 Then
                        ' they searched for one employee that was already included in the grid so 
                        ' Get the row index of that employee and set the _GridIndex to that value
                        ' so the row will be selected
                        Dim tmpEmp As Employee.EMP_DATA = tmpEmployees(0)
                        Dim tmpGRI As Integer

                        tmpGRI = getGridRowForEmployee(tmpEmp)
                        If tmpGRI >= 0 Then
                            GoToRow(tmpGRI)
                        End If
                    End If
                End If
                Exit Sub
            Else
                Try
                    grdResults.Rows.Clear()
                Catch ex As Exception
                End Try

                ' The flag is set before the grid is refilled and cleared at the end. When there
                ' is more than one employee, it suppresses the loading of multiple dataforms while
                ' ShowSearchResults and ShowSelected run; a single result leaves it False.
                _donotProcessLoadOfMultipleDataforms = (_Employees.Length > 1)

                ' DoEvents processes pending window messages, so the cleared grid and the status
                ' text can update before ShowSearchResults runs.
                Application.DoEvents()
                _mainForm.DisplayStatus("Preparing SearchResults Panel..")
                ShowSearchResults(_Employees, False)
                ' tmpVal is the number of returned records that were already held. For example, 4
                ' returned with 3 new gives 1, reported as "3 new record(s)"; 4 returned with 4
                ' new gives 0, reported as "4 record(s)". theNewEmployees cannot be Nothing here,
                ' because that case exited above. Non-cumulative searches set no completion status
                ' in this method.
                If IsCumulativeSearchMode Then
                    Dim tmpVal As Integer
                    tmpVal = searchTotal - theNewEmployees.Length
                    If tmpVal > 0 Then
                        _mainForm.DisplayStatus("Search complete. " & theNewEmployees.Length.ToString & " new record(s) found.")
                    Else
                        _mainForm.DisplayStatus("Search complete. " & theNewEmployees.Length.ToString & " record(s) found.")
                    End If
                End If
                Try
                    grdResults.SortByColumn(0, SortOrder.None)
                Catch ex As Exception
                End Try

                ' Selects the first row, then calls ShowSelected with a Nothing sender and empty
                ' EventArgs so that row is acted on as if the user had picked it.
                grdResults(0, 0).OwningRow.Selected = True

                ' The pool receives the whole held array, not just the new records, together with
                ' the cumulative flag.
                UpdateEmployeePool(_Employees, IsCumulativeSearchMode)

                ShowSelected(Nothing, New EventArgs())
                tsbSelect.Enabled = True
                tsmSelectHighlighted.Enabled = True

                _donotProcessLoadOfMultipleDataforms = False
            End If

        Else
            ' Reached when _Employees is Nothing: either a non-cumulative search found nothing, or
            ' a cumulative one had nothing held and nothing new. _GridIndex -1 marks that there is
            ' no current row.
            Try
                grdResults.Rows.Clear()
            Catch ex As Exception
            End Try
            'D0101095
            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception
            End Try

            MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation)

            _GridIndex = -1
            _mainForm.DisplayStatus("No records found")

            UpdateEmployeePool(_Employees, False)

            ' The select commands stay disabled while there are no rows; the rebuild branch turns
            ' them back on.
            tsbSelect.Enabled = False
            tsmSelectHighlighted.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs Employee.Search over _MySocketProxy for theSearchSpec, then merges, sorts and displays
    ''' the result in the same way as InvokeEmployeeListSearch. theCaller is used only to decide
    ''' whether to reopen the advanced search when nothing is found, and its GetType is called on
    ''' those paths.
    ''' </summary>
    Friend Sub InvokeSearch(ByVal theCaller As Object, ByVal theSearchSpec As Employee.EMPLOYEE_SEARCH_SPEC)
        Dim LastNdx As Integer
        Dim tmpEmployees() As Employee.EMP_DATA
        Dim theNewEmployees() As Employee.EMP_DATA = Nothing
        Dim searchTotal As Integer


        _IsSearching = True


        '****Here we need to choose either cumulative or cummulative search and enter the records accordingly
        tmpEmployees = Employee.Search(_MySocketProxy, theSearchSpec)

        searchTotal = 0

        If tmpEmployees IsNot Nothing Then
            searchTotal = tmpEmployees.Length
        End If


        If IsCumulativeSearchMode Then
            theNewEmployees = GetNewEmployees(tmpEmployees)
            If theNewEmployees IsNot Nothing Then
                If _Employees IsNot Nothing Then
                    LastNdx = _Employees.Length
                    ReDim Preserve _Employees(LastNdx + theNewEmployees.Length - 1)
                    Array.Copy(theNewEmployees, 0, _Employees, LastNdx, theNewEmployees.Length)
                Else
                    _Employees = theNewEmployees
                End If
            End If
        Else
            _Employees = tmpEmployees
        End If

        If _Employees IsNot Nothing Then
            If Not IsCumulativeSearchMode Then
                Array.Sort(_Employees, New Employee.EmployeeSorterByName)
            Else
                If theNewEmployees IsNot Nothing Then
                    Array.Sort(_Employees, New Employee.EmployeeSorterByName)
                End If
            End If
        End If

        _IsSearching = False

        If _Employees IsNot Nothing Then

            If IsCumulativeSearchMode And theNewEmployees Is Nothing Then

                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception
                End Try

                If searchTotal = 0 Then
                    MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation)
                    _mainForm.DisplayStatus("No records found")

                    ' When the caller is an frmEmployeeAdvancedSearch and nothing was found, the
                    ' advanced search is launched again with False. The type test is exact, so a
                    ' form derived from frmEmployeeAdvancedSearch does not match.
                    If theCaller.GetType Is GetType(frmEmployeeAdvancedSearch) Then
                        LaunchAdvancedSearch(False)
                    End If
                Else
                    _mainForm.DisplayStatus("Search complete. " & searchTotal.ToString & " record(s) found are already displayed.")
                    If searchTotal = 1 Then
                        ' they searched for one employee that was already included in the grid so 
                        ' Get the row index of that employee and set the _GridIndex to that value
                        ' so the row will be selected
                        Dim tmpEmp As Employee.EMP_DATA = tmpEmployees(0)
                        Dim tmpGRI As Integer

                        tmpGRI = getGridRowForEmployee(tmpEmp)
                        If tmpGRI >= 0 Then
                            GoToRow(tmpGRI)
                        End If
                    End If
                End If
                Exit Sub
            Else
                Try
                    grdResults.Rows.Clear()
                Catch ex As Exception
                End Try

                ' Unlike InvokeEmployeeListSearch, this path does not set
                ' _donotProcessLoadOfMultipleDataforms, so ShowSelected runs with whatever value
                ' that flag already holds.
                Application.DoEvents()
                _mainForm.DisplayStatus("Preparing SearchResults Panel..")
                ShowSearchResults(_Employees, False)
                If IsCumulativeSearchMode Then
                    Dim tmpVal As Integer
                    tmpVal = searchTotal - theNewEmployees.Length
                    If tmpVal > 0 Then
                        _mainForm.DisplayStatus("Search complete. " & theNewEmployees.Length.ToString & " new record(s) found.")
                    Else
                        _mainForm.DisplayStatus("Search complete. " & theNewEmployees.Length.ToString & " record(s) found.")
                    End If
                End If
                Try
                    grdResults.SortByColumn(0, SortOrder.None)
                Catch ex As Exception
                End Try

                grdResults(0, 0).OwningRow.Selected = True

                UpdateEmployeePool(_Employees, IsCumulativeSearchMode)
                
                ShowSelected(Nothing, New EventArgs())
                tsbSelect.Enabled = True
                tsmSelectHighlighted.Enabled = True
            End If

        Else
            Try
                grdResults.Rows.Clear()
            Catch ex As Exception
            End Try
           'D0101095
            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception
            End Try

            MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation)

            _GridIndex = -1
            _mainForm.DisplayStatus("No records found")

            UpdateEmployeePool(_Employees, False)

            tsbSelect.Enabled = False
            tsmSelectHighlighted.Enabled = False

            ' Applies the same relaunch rule as the cumulative empty case above, here for a search
            ' that left _Employees as Nothing.
            If theCaller.GetType Is GetType(frmEmployeeAdvancedSearch) Then
                LaunchAdvancedSearch(False)
            End If
            
        End If

    End Sub

#End Region

End Class
