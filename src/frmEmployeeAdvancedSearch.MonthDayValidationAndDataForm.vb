' Validates and normalises month/day values typed into masked text boxes, and implements the
' data-form interface so the current search can be saved under a name and shown as a dialog.
' ValidateMMDDMask splits the mask text and reports problems in message boxes. It passes month and
' day to ValidateMonthDateCombination, while ExtractMMDDValueFromMask turns accepted text into an
' MM/DD string or five blanks. SaveData asks for a name, calls GetData, then stores _SearchSpec in
' two parallel arrays whose slot i-1 matches tscmbSavedSearches item i. Most remaining interface
' members return default values and ignore assignments.
Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

    ''' <summary>
    ''' Returns five spaces when the mask lacks a month or a day, the same width as a filled MM/DD
    ''' result.
    ''' </summary>
    Private Function ExtractMMDDValueFromMask(ByVal theMaskText As String) As String
        Dim theMMDD As String
        Dim theDate() As String
        Dim theDay As String
        Dim theMonth As String
        Dim theMskValue As String

        theMskValue = Trim(theMaskText)
        ' Text reduced to just the separator means nothing was typed.
        If theMskValue = "/" Then
            ' empty mask
            Return Space(5)
        End If
        theMMDD = Nothing
        theDate = Split(theMskValue, "/")
        If String.IsNullOrEmpty(theDate(0)) Then
            '---> DO NOT Delete this line
            ' empty mask
            Return Space(5)
        End If

        If String.IsNullOrEmpty(theDate(1)) Then
            '---> DO NOT Delete this line
            ' empty mask
            Return Space(5)
        End If

        ' Each part goes through GetFixedLengthString with length 2 and fill character '0' before
        ' the parts are joined with '/'.
        theMonth = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(theDate(0), 2, "0"c, False)
        theDay = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(theDate(1), 2, "0"c, False)
        theMMDD = theMonth & "/" & theDay

        Return theMMDD
    End Function

    ' Birthday/Anniversary month/day mask check
    ' Also, Don't allow invalid month day combinations )----- as dates - detect illegal values
    Private Function ValidateMMDDMask(ByVal theMskCtrl As System.Windows.Forms.MaskedTextBox) As Boolean
        Dim theDate() As String
        Dim theDay As String
        Dim theMonth As String
        Dim theMskValue As String

        theMskValue = Trim(theMskCtrl.Text)

        ' Returns True for an empty mask or a valid month/day, and False after showing a message
        ' otherwise; a day entered without a month passes without further checks.
        theDate = Split(Trim(theMskCtrl.Text), "/")
        theMonth = theDate(0)
        theDay = theDate(1)
        If String.IsNullOrEmpty(theDay) AndAlso String.IsNullOrEmpty(theMonth) Then
            Return True
        End If

        If Not String.IsNullOrEmpty(theMonth) Then
            ' Month 0 passes this test but is rejected by ValidateMonthDateCombination, because no
            ' Date can be built with month 0, so the user sees the illegal combination message.
            If Integer.Parse(theMonth) > 12 Then
                MsgBox("Invalid Month", MsgBoxStyle.Critical)
                Return False
            End If
            If String.IsNullOrEmpty(theDay) Then
                MsgBox("Please specify the day", MsgBoxStyle.Critical)
                Return False
            End If
            If Not ValidateMonthDateCombination(Integer.Parse(theMonth), Integer.Parse(theDay)) Then
                MsgBox("Illegal month/day combination", MsgBoxStyle.Critical)
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks the pair against the fixed non-leap year 2007, so 4/31 fails because April has 30
    ''' days, while February is handled separately so that 2/29 passes.
    ''' </summary>
    Private Function ValidateMonthDateCombination(ByVal MM As Integer, ByVal DD As Integer) As Boolean

        Dim YYYY As Integer

        YYYY = 2007
        ' February never reaches the constructor; only day values below 30 pass for it.
        If MM = 2 Then
            ' allow all FEB DD where DD < 30 
            Return DD < 30
        Else
            Try
                ' The Date constructor throws for a month outside 1 to 12 or a day past the
                ' month's end, and the catch turns that into False.
                Dim MaskDate As New Date(YYYY, MM, DD)
            Catch e As Exception
                Return False
            End Try
            Return True
        End If
    End Function


    Public Sub SaveData(Optional ByVal data As Object = Nothing) Implements TELTANORSystem.TELTANORNetBase.IDataForm.SaveData

        Dim theIdx As Integer
        Dim S As String
        Dim SavedName As String
        Dim AsOldIndex As Integer

        ' Combo item 0 is not a saved search; items from 1 up map to array slot index minus one.
        theIdx = tscmbSavedSearches.SelectedIndex
        SavedName = Nothing
        If theIdx > 0 Then
            SavedName = tscmbSavedSearches.Text
        End If
        S = InputBox("Please enter the name you want to save this search with:", _
                     "Saved Search Name Input", SavedName)
        ' InputBox returns an empty string when cancelled or left blank, so nothing is saved.
        If String.IsNullOrEmpty(S) Then Exit Sub

        If S.Length > 128 Then S = S.Substring(0, 128)

        ' GetData runs before _SearchSpec is copied into the arrays below.
        GetData(Nothing)

        AsOldIndex = -1

        Dim i As Integer
        For i = 0 To tscmbSavedSearches.Items.Count - 1
            If tscmbSavedSearches.Items(i).ToString = S Then
                AsOldIndex = i
                Exit For
            End If
        Next

        ' A name matching item 0 gives AsOldIndex 0 and falls through to adding a new entry.
        If AsOldIndex > 0 Then
            _SavedSearchesNamesArray(AsOldIndex - 1) = S
            _SavedSearchesValuesArray(AsOldIndex - 1) = _SearchSpec
        Else
            ' Eleven items means item 0 plus ten saved searches, so the new search overwrites slot
            ' 0 and combo item 1 instead of growing the list.
            If tscmbSavedSearches.Items.Count = 11 Then
                _SavedSearchesNamesArray(0) = S
                _SavedSearchesValuesArray(0) = _SearchSpec
                tscmbSavedSearches.Items(1) = S
            Else
                ' Example: with 4 items the search goes into slot 3, and Add makes it item 4,
                ' keeping item i paired with slot i-1.
                _SavedSearchesNamesArray(tscmbSavedSearches.Items.Count - 1) = S
                _SavedSearchesValuesArray(tscmbSavedSearches.Items.Count - 1) = _SearchSpec
                tscmbSavedSearches.Items.Add(S)
            End If
        End If
        ' Marks the saved-search list as changed; _isDirty is a separate flag.
        _HasStuffChanged = True

    End Sub

    Public Sub ResetDirtyFlag() Implements TELTANORSystem.TELTANORNetBase.IDataForm.ResetDirtyFlag
        _isDirty = False
    End Sub


    Public Sub ShowForm(ByVal caller As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.ShowForm
        ' Any caller that is a Form, including a derived form type, becomes the owner; other
        ' callers get an ownerless dialog.
        If TypeOf caller Is Form Then
            ' ShowDialog blocks until the dialog closes, with the calling form as owner.
            Me.ShowDialog(CType(caller, IWin32Window))
        Else
            Me.ShowDialog()
        End If
    End Sub

    Public Sub ValidateData(ByVal data As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.ValidateData

    End Sub

    ''' <summary>
    ''' The getter returns Color.Empty and the setter discards its value; the properties below
    ''' follow the same pattern with Nothing or default values.
    ''' </summary>
    Public Property HatchColor As Color Implements TELTANORSystem.TELTANORNetBase.IDataForm.HatchColor
        Get
            Return Color.Empty
        End Get
        Set(ByVal value As Color)
        End Set
    End Property

    Public Property Header As String Implements TELTANORSystem.TELTANORNetBase.IDataForm.Header
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property ID As String Implements TELTANORSystem.TELTANORNetBase.IDataForm.ID
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Returns the default False of an uninitialised Boolean without reading _isDirty.
    ''' </summary>
    Public ReadOnly Property IsDirty As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.IsDirty
        Get
            Dim result As Boolean
            Return result
        End Get
    End Property

    Public Property IsLinked As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.IsLinked
        Get
            Dim result As Boolean
            Return result
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Returns the enumeration's zero value.
    ''' </summary>
    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE Implements TELTANORSystem.TELTANORNetBase.IDataForm.Mode
        Get
            Dim result As TELTANOREnumerations.DATA_FORM_MODE
            Return result
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
        End Set
    End Property

    Public ReadOnly Property otherObsjDD As ToolStripDropDownButton Implements TELTANORSystem.TELTANORNetBase.IDataForm.otherObsjDD
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property switchToTSM As ToolStripMenuItem Implements TELTANORSystem.TELTANORNetBase.IDataForm.switchToTSM
        Get
            Return Nothing
        End Get
    End Property

End Class
