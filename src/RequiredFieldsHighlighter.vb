Imports System.Windows.Forms
Imports System.Drawing
''' <summary>Static Clas that highlights Required fields on available DataForms </summary>
''' <remarks>
''' This class uses a Dictionary to keep track of DataForms that it has registered.
''' A registered form links to a list of required controls and their original BackColors.
''' When highlighting/unhighlighting the class loops over all given controls on all available DataForms
''' and changes their background colors.  
''' </remarks>
Public NotInheritable Class RequiredFieldsHighlighter

#Region "Class Variables"
    ''' <summary>
    ''' Parallel maps keyed by form. Each color array lines up index for index with that form's
    ''' control array.
    ''' </summary>
    Private Shared _DataFormReqdFieldsMapDictionary As New Dictionary(Of Form, Control())
    Private Shared _OriginalBackColorsDictionary As New Dictionary(Of Form, Color())
    Private Shared _HighlightColor As Color = Color.LightPink
#End Region

#Region "Events"
    Public Shared Event PinkChanged(ByVal PinkOn As Boolean)
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Sets the HightLightColor that the class will use.
    ''' </summary>
    Public Shared Sub SetHighLightColor(ByVal theColor As Color)
        _HighlightColor = theColor
    End Sub


    ''' <summary>
    ''' Called to register a form.  Stores reference to given objects in the calss's NHRForms-map.
    '''
    '''  This version of this function assumes the user wishes to highlight all passed cntrls.
    ''' </summary>
    Public Shared Sub RegisterForm(ByVal theForm As Windows.Forms.Form, ByVal ParamArray theControls As Control())
        If theForm Is Nothing Then Return
        If theControls Is Nothing Then Return

        ' A second registration is ignored. Use UpdateRegisteredForm to change the controls.
        If _DataFormReqdFieldsMapDictionary.ContainsKey(theForm) = True Then Return
        'if true, we've already been registered, so don't update our info

        _DataFormReqdFieldsMapDictionary.Add(theForm, theControls)
        ' Unregisters on close so the shared maps do not keep closed forms alive.
        AddHandler theForm.FormClosed, AddressOf HandleMemberClosed

        '''' also register the original backcolor
        Dim BackColorArray(theControls.Length - 1) As Color
        Dim IDX As Integer = 0
        For Each theControl As Control In theControls
            BackColorArray(IDX) = theControl.BackColor
            IDX += 1
        Next
        _OriginalBackColorsDictionary.Add(theForm, BackColorArray)
    End Sub

    ''' <summary>
    ''' Call to unregister a given form.  Removes reference to form and its controls from the class's NHRForms-Map.
    '''
    ''' </summary>
    Public Shared Sub UnregisterForm(ByVal theForm As Windows.Forms.Form)
        If theForm Is Nothing Then Return

        ' Restores the colors before the entry and its saved colors are dropped.
        If _DataFormReqdFieldsMapDictionary.ContainsKey(theForm) Then
            UnHighlightRequiredFields(theForm)
            RemoveHandler theForm.FormClosed, AddressOf HandleMemberClosed
            _DataFormReqdFieldsMapDictionary.Remove(theForm)

            '''' also remove the original backcolor stuff
            _OriginalBackColorsDictionary.Remove(theForm)
        End If

    End Sub

    ''' <summary>
    ''' Unhighlights first so the colors captured again are the true originals. The form is not
    ''' highlighted again until a highlight call runs.
    ''' </summary>
    Public Shared Sub UpdateRegisteredForm(ByVal theForm As Windows.Forms.Form, ByVal ParamArray theControls As Control())
        UnHighlightRequiredFields(theForm)
        UnregisterForm(theForm)
        RegisterForm(theForm, theControls)
    End Sub

    Public Shared Sub HighlightRegisteredForms(ByVal Highlight As Boolean)
        Try

            If _DataFormReqdFieldsMapDictionary Is Nothing Then Return

            Dim DictEnum As Dictionary(Of Form, Control()).Enumerator = _DataFormReqdFieldsMapDictionary.GetEnumerator
            While DictEnum.MoveNext
                Dim theKVP As KeyValuePair(Of Form, Control()) = DictEnum.Current
                Dim theKey As Form = theKVP.Key

                If Highlight Then
                    HighlightRequiredFields(theKey)
                Else
                    UnHighlightRequiredFields(theKey)
                End If
            End While
            ' Raised only after every form was handled. An exception skips it.
            RaiseEvent PinkChanged(Highlight)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Shared Sub HighlightRequiredFields(ByVal theForm As Windows.Forms.Form)
        'motto:no abuse by a user...exceptions only please.
        If theForm Is Nothing Then Return
        If _DataFormReqdFieldsMapDictionary.ContainsKey(theForm) = False Then Return

        Dim TheControls() As Control = _DataFormReqdFieldsMapDictionary.Item(theForm)
        Dim OrigColorDim() As Color = _OriginalBackColorsDictionary(theForm)
        ' loop through each of the given controls in the form and set their backcolors to
        ' the highlightcolor (default LightPink)
        For Each tempControl As Control In TheControls
            ' Errors are ignored per control, so one failing control does not stop the rest.
            Try : tempControl.BackColor = _HighlightColor : Catch ex As Exception : End Try
        Next
    End Sub

    Public Shared Sub UnHighlightRequiredFields(ByVal theForm As Windows.Forms.Form)
        If theForm Is Nothing Then Return
        If _DataFormReqdFieldsMapDictionary.ContainsKey(theForm) = False Then Return

        Dim TheControls() As Control = _DataFormReqdFieldsMapDictionary.Item(theForm)
        Dim OrigColorDim() As Color = _OriginalBackColorsDictionary(theForm)
        ' loop through each of the given controls in the form and set their backcolors to
        ' their original given color [when the form was registered].
        For Each tempControl As Control In TheControls
            ' IndexOf finds the first position, so a control listed twice gets the color stored at
            ' its first index.
            Try : tempControl.BackColor = OrigColorDim(Array.IndexOf(TheControls, tempControl)) : Catch ex As Exception : End Try
        Next
    End Sub

#End Region

#Region "Event Handlers"

    Private Shared Sub HandleMemberClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        'cheap way:since the form is closing already...
        UnregisterForm(DirectCast(sender, Form))
    End Sub

#End Region
End Class
