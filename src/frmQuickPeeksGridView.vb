' Shows one quick peek's records in a read-only grid and remembers, for each quick peek, the
' window bounds, column order and column widths between openings. Each setting is a '|'-separated
' string in a shared modGlobal dictionary, keyed by the trimmed quick peek ID plus '.' and the
' joined sub keys when sub keys are given, so every reader and writer must build the key the same
' way. The constructor reads the saved bounds, DisplayQPDetail reads the saved order and widths
' while it builds columns and fills cells, and FormClosing writes all three back. Widths are saved
' in display order and found through the saved order list, so the two entries only work as a pair.
Imports TELTANORSystem.GUI.Controls
Imports TELNEZA.QuickPeekManager

Public Class frmQuickPeeksGridView
#Region " Private Variables "
    Private _CurrentQPDetail As QuickPeekManager.QUICKPEEK_DETAIL                    'The current quick peek detail record
    Private _CurrentQP As QuickPeekManager.QUICK_PEEK                        'The current quick peek record
    ''' <summary>
    ''' When not Nothing, these are joined with '.' onto the ID to form the settings key, so an ID
    ''' of "QP1" with sub keys {"A","B"} reads and writes entries under "QP1.A.B".
    ''' </summary>
    Private _QPSubKeys As String() 'The sub keys to the QuickPeekKey  
#End Region


#Region " Constructors "
    ''' <summary>
    ''' Stores the records first, because GetFormDimension builds its key from _CurrentQP and
    ''' _QPSubKeys and must see them set. The grid is not filled here; a caller has to call
    ''' DisplayQPDetail.
    ''' </summary>
    Sub New(ByVal theQP As QuickPeekManager.QUICK_PEEK, ByVal theQPDetail As QuickPeekManager.QUICKPEEK_DETAIL, ByVal theQPSubKeys As String())
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Setup my keys
        Dim pFormDimension As Drawing.Rectangle

        With Me
            ._CurrentQPDetail = theQPDetail
            ._CurrentQP = theQP
            ._QPSubKeys = theQPSubKeys

            'Set our form dimensions if there are any
            pFormDimension = .GetFormDimension(._CurrentQP)

            ' A negative Width is the marker for "no saved dimensions", and then the designer size
            ' is kept. StartPosition is Manual, so the saved Location is honoured.
            If pFormDimension.Width >= 0 Then
                Me.Location = New Point(pFormDimension.X, pFormDimension.Y)
                Me.Width = pFormDimension.Width
                Me.Height = pFormDimension.Height
            End If
        End With
    End Sub

    ''' <summary>
    ''' Without sub keys the settings key is just the trimmed quick peek ID.
    ''' </summary>
    Sub New(ByVal theQP As QuickPeekManager.QUICK_PEEK, ByVal theQPDetail As QuickPeekManager.QUICKPEEK_DETAIL)
        Me.New(theQP, theQPDetail, Nothing)

    End Sub
#End Region

#Region " Form Events "
    ''' <summary>
    ''' Saves bounds, widths and order so the next form opened for the same key restores them. Each
    ''' method writes its own dictionary, so the order of these calls does not change what is
    ''' stored.
    ''' </summary>
    Private Sub frmQuickPeeksGridView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call UpdateDimensionsDictionary()
        Call UpdateColumnWidthDictionary()
        Call UpdateColumnOrderDictionary()
    End Sub

    Private Sub frmQuickPeeksGridView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetUpIcons()
    End Sub
#End Region

    ''' <summary>
    ''' Pairs each menu item with its toolbar button and an icon name so both show the same image.
    ''' </summary>
    Private Sub SetUpIcons()
        With Me
            modGlobal.SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)

            modGlobal.SetupMenuAndButton(.tsmGridOutput, .tsbGridOutput, "icoTABLE24", Nothing)

            modGlobal.SetupMenuAndButton(.tsmPrintScreen, .tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        End With

    End Sub

#Region " Display Detail "
    ''' <summary>
    ''' Builds one grid column per visible descriptor (hide flag not "Y"), then copies the 2D record
    ''' array into the cells, skipping hidden columns so the array column and the grid column drift
    ''' apart. Saved widths and display indices are indexed by visible-column position, not by
    ''' descriptor position.
    ''' </summary>
    Public Sub DisplayQPDetail(ByVal theQPDetail As QuickPeekManager.QUICKPEEK_DETAIL)
        Dim thecolWidths() As Integer
        Dim thecolDisplayIndices() As Integer
        Dim icode As Integer
        Dim pHeader As String
        Dim pCols() As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR
        Dim psortcol As Integer
        Dim ptheArray(,) As String

        pCols = theQPDetail.ColumnDescriptors

        'Determine if we have any display indices and column widths
        thecolDisplayIndices = getDisplayIndicesForColumns(Me._CurrentQP, pCols)
        ' Both lookups give Nothing when there is no saved entry or any visible column identifier
        ' is missing from the saved order list; a width entry of -1 means that column is sized
        ' from its contents.
        thecolWidths = getWidthsForColumns(Me._CurrentQP, pCols)

        ptheArray = theQPDetail.TwoDArrayOfRecords

        psortcol = 0
        icode = 0

        'We need to set up the column display widths so that they are at least as wide as the column header
        'lengths.
        With Me.grdQuickPeek
            'Clear all rows in the grid
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .Rows.Clear()
            .ColumnCount = getNumberOfColumnsToShow(pCols)
            ' UBound on a 2D array gives the upper bound of the first dimension, so this is the
            ' number of record rows; an array with 3 rows has UBound 2 and gives 3 grid rows.
            .RowCount = UBound(theQPDetail.TwoDArrayOfRecords) + 1

            ' icode counts only visible columns, so it stays in step with the grid's column
            ' indices and with the arrays returned above.
            For Each pCol As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR In pCols
                If UCase(pCol.ColumnHideFlag) <> "Y" Then
                    pHeader = Trim(pCol.ColumnHeader)
                    .Columns(icode).HeaderText = pHeader
                    .Columns(icode).ReadOnly = True

                    ' If several visible columns carry the flag the last one wins; with none,
                    ' column 0 is used for the audit sort below.
                    If pCol.SequenceFlag = "Y" Then
                        psortcol = icode
                    End If

                    ' A saved width of zero or more is kept as it is; otherwise the column starts
                    ' at its header width and may grow in the fill loop.
                    If thecolWidths IsNot Nothing Then
                        If (thecolWidths(icode) >= 0) Then
                            .Columns(icode).Width = thecolWidths(icode)
                        Else
                            .Columns(icode).Width = Me.GetDesiredWidthForEntry(Trim(pCol.ColumnHeader))
                        End If
                    Else
                        .Columns(icode).Width = Me.GetDesiredWidthForEntry(Trim(pCol.ColumnHeader))
                    End If

                    'Set the column alignment
                    .Columns(icode).DefaultCellStyle.Alignment = Me.getColumnAlignmentFromString(pCol.ColumnJustification)

                    'If we have a display index then set it
                    If thecolDisplayIndices IsNot Nothing Then
                        ' Each value is the column's position in the saved order list, which is
                        ' why a saved order must cover every visible column.
                        .Columns(icode).DisplayIndex = thecolDisplayIndices(icode)
                    End If

                    'Set the tag
                    .Columns(icode).Tag = pCol

                    icode += 1
                End If

            Next

            icode = 0
            Dim pMaxColScreen As Integer
            Dim pMaxColArray As Integer
            Dim pArrayCol As Integer
            Dim pArrayRow As Integer
            Dim pScreenRow As Integer
            Dim pCurrentWidth As Integer
            Dim pNewEntry As String

            ' pMaxColScreen is the last descriptor index, used to walk array columns; pMaxColArray
            ' is the last row index of the record array despite its name.
            pMaxColScreen = UBound(pCols)
            pMaxColArray = UBound(ptheArray)
            pNewEntry = Nothing
            pScreenRow = 0

            'Go through each row of the screen and display the entries
            'from the array
            For pArrayRow = 0 To pMaxColArray
                ' pScreenRow is the grid column being filled; it rises only for visible
                ' descriptors and goes back to 0 for each record row.
                For pArrayCol = 0 To pMaxColScreen
                    If UCase(pCols(pArrayCol).ColumnHideFlag) <> "Y" Then
                        ' Type "D" values are yyyyMMdd text shown as the local short date; a value
                        ' that does not parse is shown as an empty cell.
                        If pCols(pArrayCol).ColumnDataType = "D" Then
                            'We need to reformat the date
                            pNewEntry = GetDateStringFromCCYYMMDD(ptheArray(pArrayRow, pArrayCol))
                            If pNewEntry IsNot Nothing Then
                                pNewEntry = Trim(pNewEntry)
                            End If
                            ' DataGridView.Item takes the column index first and the row index
                            ' second.
                            .Item(pScreenRow, pArrayRow).Value = pNewEntry
                        Else
                            pNewEntry = ptheArray(pArrayRow, pArrayCol)
                            If pNewEntry IsNot Nothing Then
                                pNewEntry = Trim(pNewEntry)
                            End If
                            .Item(pScreenRow, pArrayRow).Value = pNewEntry
                        End If

                        'Check the width of the column to see if we need to change it
                        pCurrentWidth = 0
                        ' A column grows to fit its widest cell only when it has no usable saved
                        ' width: no width list at all, a list too short for this column, or a
                        ' stored -1. Saved widths are never overridden by content.
                        If thecolWidths IsNot Nothing Then
                            If thecolWidths.Length > pScreenRow Then
                                If thecolWidths(pScreenRow) < 0 Then
                                    pCurrentWidth = Me.GetDesiredWidthForEntry(pNewEntry)
                                    ' Both branches widen the column only when the padded text is
                                    ' wider, so the final width is the largest of the header and
                                    ' every cell.
                                    If pArrayRow = 0 Then
                                        If pCurrentWidth > .Columns(pScreenRow).Width Then
                                            .Columns(pScreenRow).Width = pCurrentWidth
                                        End If
                                    Else
                                        If .Columns(pScreenRow).Width < pCurrentWidth Then
                                            .Columns(pScreenRow).Width = pCurrentWidth
                                        End If
                                    End If

                                End If
                            Else
                                pCurrentWidth = Me.GetDesiredWidthForEntry(pNewEntry)
                                If pArrayRow = 0 Then
                                    If pCurrentWidth > .Columns(pScreenRow).Width Then
                                        .Columns(pScreenRow).Width = pCurrentWidth
                                    End If
                                Else
                                    If .Columns(pScreenRow).Width < pCurrentWidth Then
                                        .Columns(pScreenRow).Width = pCurrentWidth
                                    End If
                                End If

                            End If
                        Else
                            pCurrentWidth = Me.GetDesiredWidthForEntry(pNewEntry)
                            If pArrayRow = 0 Then
                                If pCurrentWidth > .Columns(pScreenRow).Width Then
                                    .Columns(pScreenRow).Width = pCurrentWidth
                                End If
                            Else
                                If .Columns(pScreenRow).Width < pCurrentWidth Then
                                    .Columns(pScreenRow).Width = pCurrentWidth
                                End If
                            End If

                        End If

                        'Next screen column
                        pScreenRow += 1
                    End If
                Next

                ' Sorting happens after all rows are filled; only quick peeks whose ID contains
                ' "_AuditDetail" are sorted, newest-first on the sequence column.
                pScreenRow = 0
            Next

            If Me._CurrentQP.ID.Contains("_AuditDetail") Then
                .Sort(.Columns(psortcol), System.ComponentModel.ListSortDirection.Descending)
            End If


        End With

    End Sub

    ''' <summary>
    ''' Returns, for each visible descriptor in order, the index of its FormalColumnIdentifier in
    ''' the saved '|'-list. With saved "B|A|C" and visible A, B, C the result is {1, 0, 2}. Any
    ''' missing identifier drops the whole saved order, so adding a column to a quick peek makes its
    ''' old order be ignored.
    ''' </summary>
    Private Function getDisplayIndicesForColumns(ByVal ptheQuickPeek As QuickPeekManager.QUICK_PEEK, ByVal theColumnDescriptors() As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR) As Integer()
        Dim thekey As String
        Dim thevals As String
        Dim thearray() As String
        Dim theDisplayIndices() As Integer
        Dim ival As Integer
        Dim itabcount As Integer
        Dim ptheDescriptor As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR

        theDisplayIndices = Nothing

        thekey = Trim(ptheQuickPeek.ID)

        If thekey Is Nothing Then
            Return Nothing
        End If

        ' Must match the key built in GetFormDimension, getWidthsForColumns and the Update
        ' methods.
        If Me._QPSubKeys IsNot Nothing Then
            thekey = thekey & "." & Join(Me._QPSubKeys, ".")
        End If

        If modGlobal.SettingsQuikPeekColumnOrderDictionary.ContainsKey(thekey) = False Then
            Return Nothing
        End If

        Try
            ' The '#' prefix, if present, is removed before splitting.
            thevals = getValuePartFromQPColumnsDictionaryEntry(modGlobal.SettingsQuikPeekColumnOrderDictionary.Item(thekey))
            thearray = Split(thevals, "|")
        Catch ex As Exception
            Return Nothing
        End Try

        'Set the display columns
        ival = 0
        itabcount = 0
        For Each ptheDescriptor In theColumnDescriptors
            If UCase(ptheDescriptor.ColumnHideFlag) <> "Y" Then
                ival = Array.IndexOf(thearray, Trim(ptheDescriptor.FormalColumnIdentifier))
                'If the column identifier is not in the array, then we actually have a problem
                'return nothing
                If ival < 0 Then
                    Return Nothing
                End If
                ReDim Preserve theDisplayIndices(itabcount)
                theDisplayIndices(itabcount) = ival
                itabcount += 1
            End If
        Next

        Return theDisplayIndices
    End Function

    ''' <summary>
    ''' Gives the saved X, Y, width and height; -1 in every field marks "nothing usable". The four
    ''' values come in the order UpdateDimensionsDictionary writes them.
    ''' </summary>
    Private Function GetFormDimension(ByVal ptheQuickPeek As QuickPeekManager.QUICK_PEEK) As Drawing.Rectangle
        Dim thekey As String
        Dim thevals As String
        Dim thearray() As String
        Dim ptheDimension As Drawing.Rectangle

        ptheDimension = New Drawing.Rectangle()
        thearray = Nothing

        thekey = Trim(ptheQuickPeek.ID)

        If thekey Is Nothing Then
            Return New Drawing.Rectangle(-1, -1, -1, -1)
        End If
        If Me._QPSubKeys IsNot Nothing Then
            thekey = thekey & "." & Join(Me._QPSubKeys, ".")
        End If

        If modGlobal.SettingsQuikPeekDimensionsDictionary.ContainsKey(thekey) = False Then
            Return New Drawing.Rectangle(-1, -1, -1, -1)
        End If

        ' If this step fails the result is an empty Rectangle, so the constructor sees width 0,
        ' not -1.
        Try
            thevals = getValuePartFromQPColumnsDictionaryEntry(modGlobal.SettingsQuikPeekDimensionsDictionary.Item(thekey))
            thearray = Split(thevals, "|")
        Catch ex As Exception
            Return ptheDimension
        End Try

        ' CInt throws on non-numeric text and indexing throws when fewer than four parts exist,
        ' and both land in the -1 marker.
        Try
            'We should only have 4 entries
            ptheDimension = New Drawing.Rectangle(CInt(thearray(0)), CInt(thearray(1)), CInt(thearray(2)), CInt(thearray(3)))
        Catch ex As Exception
            ptheDimension = New Drawing.Rectangle(-1, -1, -1, -1)

        End Try


        Return ptheDimension
    End Function

    ''' <summary>
    ''' Widths are stored in display order, so each visible identifier is first found in the saved
    ''' order list and that position picks its width. With order "B|A" and widths "80|120", visible
    ''' A then B gives {120, 80}.
    ''' </summary>
    Private Function getWidthsForColumns(ByVal ptheQuickPeek As QuickPeekManager.QUICK_PEEK, ByVal theColumnDescriptors() As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR) As Integer()
        Dim thekey As String
        Dim thevals As String
        Dim thearray() As String
        Dim thedVals As String
        Dim thedArray() As String
        Dim theWidths() As Integer
        Dim icode As Integer
        Dim itabcount As Integer
        Dim ptheDescriptor As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR

        theWidths = Nothing

        thekey = Trim(ptheQuickPeek.ID)

        If thekey Is Nothing Then
            Return Nothing
        End If

        If Me._QPSubKeys IsNot Nothing Then
            thekey = thekey & "." & Join(Me._QPSubKeys, ".")
        End If

        If modGlobal.SettingsQuikPeekColumnWidthDictionary.ContainsKey(thekey) = False Then
            Return Nothing
        End If

        Try
            ' The order entry is read too; if only the width entry exists, Item throws, the
            ' exception is caught and no widths are used.
            thevals = getValuePartFromQPColumnsDictionaryEntry(modGlobal.SettingsQuikPeekColumnOrderDictionary.Item(thekey))
            thearray = Split(thevals, "|")
            thedVals = getValuePartFromQPColumnsDictionaryEntry(modGlobal.SettingsQuikPeekColumnWidthDictionary.Item(thekey))
            thedArray = Split(thedVals, "|")
        Catch ex As Exception
            Return Nothing
        End Try

        'Set the widths
        icode = 0
        itabcount = 0
        For Each ptheDescriptor In theColumnDescriptors
            If UCase(ptheDescriptor.ColumnHideFlag) <> "Y" Then
                ' A missing identifier discards all saved widths, the same rule as for display
                ' indices.
                icode = Array.IndexOf(thearray, Trim(ptheDescriptor.FormalColumnIdentifier))
                'If the column identifier is not in the array, then we actually have a problem
                'return nothing
                If icode < 0 Then
                    Return Nothing
                End If
                ReDim Preserve theWidths(itabcount)

                ' A width list shorter than the order list, or a non-numeric part, gives -1 for
                ' that column so it is sized from its contents.
                If (icode < thedArray.Length) Then
                    Try
                        If IsNumeric(thedArray(icode)) Then
                            theWidths(itabcount) = CInt(thedArray(icode))
                        Else
                            theWidths(itabcount) = -1
                        End If
                    Catch ex As Exception
                        theWidths(itabcount) = -1
                    End Try
                Else
                    theWidths(itabcount) = -1
                End If
                itabcount += 1
            End If
        Next

        Return theWidths
    End Function

    ''' <summary>
    ''' Returns the text after the first '#'. With no '#' IndexOf gives -1, the start becomes 0 and
    ''' the whole entry is returned, which is the case for the values this form writes itself:
    ''' "x#10|20" gives "10|20", and "10|20" stays "10|20".
    ''' </summary>
    Private Function getValuePartFromQPColumnsDictionaryEntry(ByVal theEntry As String) As String
        If theEntry Is Nothing Then
            Return Nothing
        End If

        Dim opos As Integer

        opos = theEntry.IndexOf("#") + 1

        Return theEntry.Substring(opos)
    End Function

    ''' <summary>
    ''' Writes "X|Y|Width|Height", the layout GetFormDimension reads back.
    ''' </summary>
    Private Sub UpdateDimensionsDictionary()
        Dim thekey As String
        Dim thevals As String
        Dim thearray() As String

        If Me._CurrentQP.ID Is Nothing Then
            Exit Sub
        End If

        'Only update our dimensions when we are not maximized or minimized
        If Me.WindowState <> FormWindowState.Normal Then
            ' Maximized or minimized bounds are not saved, so the last normal-state size, if any,
            ' stays in place.
            Exit Sub
        End If

        thearray = Nothing
        thevals = Nothing

        thekey = Trim(Me._CurrentQP.ID)

        If Me._QPSubKeys IsNot Nothing Then
            thekey = thekey & "." & Join(Me._QPSubKeys, ".")
        End If

        'So that we can be consistent, use the | sign to separate our values
        thevals = Me.Location.X.ToString() + "|" + Me.Location.Y.ToString() + "|" + Me.Width.ToString() + "|" + Me.Height.ToString()

        ' Adding or replacing keeps a single entry for each key.
        If modGlobal.SettingsQuikPeekDimensionsDictionary.ContainsKey(thekey) Then
            modGlobal.SettingsQuikPeekDimensionsDictionary(thekey) = thevals
        Else
            modGlobal.SettingsQuikPeekDimensionsDictionary.Add(thekey, thevals)
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes the formal column identifiers in on-screen order, which is what
    ''' getDisplayIndicesForColumns and getWidthsForColumns search.
    ''' </summary>
    Private Sub UpdateColumnOrderDictionary()
        Dim thekey As String
        Dim thevals As String
        Dim thearray() As String

        If Me._CurrentQP.ID Is Nothing Then
            Exit Sub
        End If

        thearray = Nothing
        thevals = Nothing

        thekey = Trim(Me._CurrentQP.ID)

        If Me._QPSubKeys IsNot Nothing Then
            thekey = thekey & "." & Join(Me._QPSubKeys, ".")
        End If

        ' DisplayIndex values run from 0 to ColumnCount - 1, so each slot of this array is filled
        ' once; a grid with no columns gives an empty array and an empty stored string.
        ReDim thearray(Me.grdQuickPeek.ColumnCount - 1)

        For Each ptheColumn As DataGridViewColumn In Me.grdQuickPeek.Columns
            ' The Tag holds the column descriptor set in DisplayQPDetail, so this relies on the
            ' grid having been filled by that method.
            thearray(ptheColumn.DisplayIndex) = Trim(DirectCast(ptheColumn.Tag, QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR).FormalColumnIdentifier)
        Next

        thevals = Join(thearray, "|")

        If modGlobal.SettingsQuikPeekColumnOrderDictionary.ContainsKey(thekey) Then
            modGlobal.SettingsQuikPeekColumnOrderDictionary(thekey) = thevals
        Else
            modGlobal.SettingsQuikPeekColumnOrderDictionary.Add(thekey, thevals)
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Widths are written in display order, position for position with the order list, which lets
    ''' getWidthsForColumns match them up.
    ''' </summary>
    Private Sub UpdateColumnWidthDictionary()
        Dim thekey As String
        Dim thevals As String
        Dim thearray() As String

        If Me._CurrentQP.ID Is Nothing Then
            Exit Sub
        End If

        thearray = Nothing
        thevals = Nothing

        thekey = Trim(Me._CurrentQP.ID)

        If Me._QPSubKeys IsNot Nothing Then
            thekey = thekey & "." & Join(Me._QPSubKeys, ".")
        End If

        ReDim thearray(Me.grdQuickPeek.ColumnCount - 1)

        For Each ptheColumn As DataGridViewColumn In Me.grdQuickPeek.Columns
            thearray(ptheColumn.DisplayIndex) = ptheColumn.Width.ToString()
        Next

        thevals = Join(thearray, "|")

        If modGlobal.SettingsQuikPeekColumnWidthDictionary.ContainsKey(thekey) Then
            modGlobal.SettingsQuikPeekColumnWidthDictionary(thekey) = thevals
        Else
            modGlobal.SettingsQuikPeekColumnWidthDictionary.Add(thekey, thevals)
        End If
        Exit Sub
    End Sub


    ''' <summary>
    ''' Case and surrounding spaces are ignored: "R" gives right, "C" gives center, and anything
    ''' else, Nothing included, gives left. All choices are top-aligned for multi-line rows.
    ''' </summary>
    Private Function getColumnAlignmentFromString(ByVal theString As String) As DataGridViewContentAlignment
        Dim pAlignment As DataGridViewContentAlignment
        Dim pTheString As String

        pAlignment = DataGridViewContentAlignment.TopLeft

        If theString Is Nothing Then
            Return pAlignment
        End If

        pTheString = UCase(Trim(theString))

        If pTheString = "R" Then
            pAlignment = DataGridViewContentAlignment.TopRight
        ElseIf pTheString = "C" Then
            pAlignment = DataGridViewContentAlignment.TopCenter
        Else
            pAlignment = DataGridViewContentAlignment.TopLeft
        End If

        Return pAlignment
    End Function

    ''' <summary>
    ''' Measures the entry padded with two spaces on each side in the grid's default cell font. A
    ''' Nothing entry becomes four spaces, so empty cells still have a small non-zero width.
    ''' </summary>
    Private Function GetDesiredWidthForEntry(ByVal theEntry As String) As Integer
        Dim g As Graphics
        Dim theWidth As Integer

        ' A new Graphics is created and disposed on every call, and this runs once per visible
        ' cell in DisplayQPDetail.
        g = Me.grdQuickPeek.CreateGraphics()

        'Add 2 space pads on both sides of the entry
        theEntry = Space(2) & theEntry & Space(2)

        'Get the width
        theWidth = g.MeasureString(theEntry, Me.grdQuickPeek.DefaultCellStyle.Font).ToSize().Width
        g.Dispose()

        Return theWidth

    End Function

    ''' <summary>
    ''' Counts descriptors whose hide flag is Nothing or anything other than "Y" in any case. This
    ''' must match the visible test in DisplayQPDetail, or the column indices there go past
    ''' ColumnCount.
    ''' </summary>
    Private Function getNumberOfColumnsToShow(ByVal theCols As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR()) As Integer
        Dim pNumberOfColumns As Integer

        If (theCols Is Nothing) Then
            Return 0
        End If

        pNumberOfColumns = 0

        For Each pDesc As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR In theCols
            If pDesc.ColumnHideFlag Is Nothing Then
                pNumberOfColumns += 1
            Else
                If UCase(pDesc.ColumnHideFlag) <> "Y" Then
                    pNumberOfColumns += 1
                End If
            End If
        Next

        Return pNumberOfColumns
    End Function

    ''' <summary>
    ''' Takes exactly eight digits, year, month and day, and returns them as the short date of the
    ''' current culture. Nothing or text that does not parse gives Nothing.
    ''' </summary>
    Private Function GetDateStringFromCCYYMMDD(ByVal theString As String) As String
        Dim newDate As DateTime
        Dim newDateString As String

        If (theString Is Nothing) Then
            Return Nothing
        End If
        Try
            ' ParseExact without style flags rejects surrounding spaces, and the value is not
            ' trimmed first, so padded dates give Nothing.
            newDate = DateTime.ParseExact(theString, "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            newDateString = newDate.ToShortDateString
        Catch ex As Exception
            newDateString = Nothing
        End Try

        Return newDateString
    End Function
#End Region

#Region "menu/button bar items"
    ''' <summary>
    ''' Closing runs FormClosing, which saves bounds, order and widths.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        Me.Close()
        Exit Sub
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button both hand off to the grid's own OutputGrid.
    ''' </summary>
    Private Sub tsbGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGridOutput.Click
        Me.grdQuickPeek.OutputGrid()
    End Sub

    Private Sub tsmGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGridOutput.Click
        Me.grdQuickPeek.OutputGrid()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click

        PrintForm()

        Return

    End Sub
#End Region

    ''' <summary>
    ''' Shared by the toolbar button and the menu item so both print the same way.
    ''' </summary>
    Private Sub PrintForm()

        Call TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub tsmPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click

        PrintForm()

    End Sub
End Class
