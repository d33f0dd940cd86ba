' Lets the user pick a modifier combination and one key from the manager's list of valid keys,
' pre-filled from an existing hotkey, and hands an accepted combination to the calling form. On
' load the combo box is filled in the same order as the manager's ValidKeys array, so a selected
' index maps straight back to an array entry. On OK the checkboxes and combo index are merged into
' one key value and checked for missing parts, Windows-reserved combinations and existing
' assignments. Only then is it passed to the caller and the dialog closed. Closing by any route
' reactivates the caller when it is a Form.
Option Strict On
Option Explicit On

Public Class frmHotKeySetting

#Region " Private Members "

    Private _HKM As HotkeyManager
    ''' <summary>
    ''' Treated as any Form when the dialog closes, but cast to frmMain when OK is accepted.
    ''' </summary>
    Private _caller As Object
    ''' <summary>
    ''' The combination being edited, or Nothing for a new one; it pre-fills the controls and lets
    ''' the same value be confirmed again although it is already registered.
    ''' </summary>
    Private _existingHotKey As KeyCombination

#End Region

#Region " Events "

    Public Event RelayHotKey(ByVal sender As Object, ByVal HK As KeyCombination)

#End Region

#Region " Constructor(s) "

    Public Sub New(ByRef caller As Object, ByVal HKM As HotkeyManager, ByVal existingHotkey As KeyCombination)
        Me.InitializeComponent()
        _caller = caller
        _HKM = HKM
        _existingHotKey = existingHotkey
    End Sub

#End Region

#Region " Private Methods "

    Private Sub DisplayExistingHotKey(ByVal theHotkey As KeyCombination)

        ' With Nothing the checkboxes and combo keep their designer defaults.
        If theHotkey Is Nothing Then Exit Sub

        With Me
            .chkCtrl.Checked = theHotkey.IsControl
            .chkAlt.Checked = theHotkey.IsAlt
            .chkShift.Checked = theHotkey.IsShift

            Try
                ' Indexes line up because LoadKeys adds items in ValidKeys order; a key missing
                ' from the array gives -1, which leaves nothing selected.
                .cmbKeys.SelectedIndex = Array.IndexOf(_HKM.ValidKeys, theHotkey.OtherKey)
            Catch ex As Exception
                Try
                    .cmbKeys.SelectedIndex = -1
                Catch ex2 As Exception
                End Try
            End Try
        End With

    End Sub

    Private Sub LoadKeys()

        With Me.cmbKeys
            .Items.Clear()
            Dim tmp As Integer
            For Each key As Keys In _HKM.ValidKeys
                tmp = CType(key, Integer)
                ' Digit keys have enum names such as D5, so the list shows "5" instead.
                .Items.Add(StripDfromKeyString(CType(tmp, System.Windows.Forms.Keys).ToString))
            Next
        End With

        ' Runs after the items exist, since setting SelectedIndex needs a filled list.
        DisplayExistingHotKey(_existingHotKey)

    End Sub

    ''' <summary>
    ''' Only a two-character string of "D" plus a digit changes: "D7" becomes "7", while "F7" and
    ''' "Delete" come back unchanged.
    ''' </summary>
    Private Function StripDfromKeyString(ByVal keyString As String) As String
        If keyString Is Nothing Then Return Nothing
        If keyString.Length = 2 Then
            If keyString.Substring(0, 1) = "D" AndAlso _
                    IsNumeric(keyString.Substring(1, 1)) Then
                Return keyString.Substring(1, 1)
            Else
                Return keyString
            End If
        Else
            Return keyString
        End If
    End Function

    ''' <summary>
    ''' Reverse of StripDfromKeyString: a single digit gains a leading "D", so "1" becomes "D1";
    ''' letters and longer names pass through.
    ''' </summary>
    Private Function AddDtoKeyString(ByVal keyString As String) As String
        If keyString Is Nothing Then Return Nothing
        If keyString.Length = 1 Then
            If IsNumeric(keyString) Then
                Return "D" & keyString
            Else
                Return keyString
            End If
        Else
            Return keyString
        End If
    End Function

    ''' <summary>
    ''' OR-s the Keys modifier flags with the chosen key, so Ctrl, Shift and A give Keys.Control Or
    ''' Keys.Shift Or Keys.A as one value.
    ''' </summary>
    Private Function getSelectedHotKey() As KeyCombination

        Dim modifier As Keys = System.Windows.Forms.Keys.None
        Dim hotkey As KeyCombination = Nothing
        Dim otherKey As Keys = System.Windows.Forms.Keys.None
        With Me
            If .chkCtrl.Checked Then modifier = Keys.Control
            If .chkShift.Checked Then modifier = modifier Or Keys.Shift
            If .chkAlt.Checked Then modifier = modifier Or Keys.Alt
            If .cmbKeys.SelectedIndex >= 0 Then
                otherKey = _HKM.ValidKeys(.cmbKeys.SelectedIndex)
                modifier = modifier Or otherKey
            Else
                ' With no selection the value holds modifiers only and OtherKey stays None, which
                ' ValidateHotKey then rejects.
                modifier = modifier Or Keys.None
            End If

            hotkey = New KeyCombination(CType(modifier, Integer), _HKM.ValidKeys, Nothing)
            ' Set explicitly after construction so the validation checks see the chosen key.
            hotkey.OtherKey = otherKey
            Return hotkey

        End With

    End Function

#End Region

#Region " Public Properties "

    Public ReadOnly Property HotKeyMgr() As HotkeyManager
        Get
            Return _HKM
        End Get
    End Property

#End Region

#Region " Private Control Events "

    ''' <summary>
    ''' Fires after OK, Cancel or the window's close button, returning focus to the calling form.
    ''' </summary>
    Private Sub frmHotKeySetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not (_caller Is Nothing) Then
            Dim theForm As Form = TryCast(_caller, Form)
            If Not (theForm Is Nothing) Then
                theForm.Activate()
            End If
        End If
    End Sub

    Private Sub frmHotKeySetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadKeys()
    End Sub

    ''' <summary>
    ''' Returns True only for an acceptable combination, showing one message per rejection; the
    ''' first branch catches Alt alone with no key before the more specific messages.
    ''' </summary>
    Private Function ValidateHotKey(ByVal hk As KeyCombination) As Boolean

        Dim nonExistingHotKey As Boolean = False
        Dim HotKeyLabel As String = ""

        If Not hk.IsControl AndAlso Not hk.IsShift AndAlso hk.IsAlt AndAlso hk.OtherKey = Keys.None Then
            MsgBox("Please make a selection", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
        ElseIf Not hk.IsControl AndAlso Not hk.IsShift AndAlso Not hk.IsAlt Then
            MsgBox("At least one modifier key must be selected.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
        ElseIf hk.OtherKey = Keys.None Then
            MsgBox("At least one key other than the modifier keys must be selected.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
        ElseIf Me._HKM.IsWindowsKey(hk.KeyValue) Then
            MsgBox("This is a commonly used windows hotkey. Please select a different combination.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
        ElseIf _HKM.IsHotKeyAssigned(hk.KeyValue, HotKeyLabel) Then
            If Not _existingHotKey Is Nothing Then
                If _existingHotKey.KeyValue <> hk.KeyValue Then
                    If HotKeyLabel = "" Then
                        MsgBox("This Hotkey has already been assigned elsewhere. Please select a different combination.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
                    Else
                        MsgBox("This Hotkey has already been assigned to " & vbCrLf & HotKeyLabel & "." & vbCrLf & "Please select a different combination.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
                    End If
                Else
                    nonExistingHotKey = True
                End If
            Else
                If HotKeyLabel = "" Then
                    MsgBox("This Hotkey has already been assigned elsewhere. Please select a different combination.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
                Else
                    MsgBox("This Hotkey has already been assigned to " & vbCrLf & HotKeyLabel & "." & vbCrLf & "Please select a different combination.", MsgBoxStyle.Critical, "Invalid Hotkey Selection")
                End If

            End If
        Else
            nonExistingHotKey = True
        End If
        Return nonExistingHotKey
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim hotKeyToBeSet As KeyCombination = getSelectedHotKey()

        If ValidateHotKey(hotKeyToBeSet) Then
            ' The caller receives the hotkey only after validation passes, and the dialog stays
            ' open on failure.
            CType(_caller, frmMain).SetHotKey(hotKeyToBeSet)
            Me.Close()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub chkShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShift.CheckedChanged
        ' Shift may not be the only modifier: checking it while Ctrl and Alt are both clear
        ' unchecks it at once.
        If Not chkShift.Checked Then Exit Sub
        If Not chkCtrl.Checked AndAlso Not chkAlt.Checked Then
            chkShift.Checked = False
        End If
    End Sub

    Private Sub chkAlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chkCtrl.CheckedChanged, _
        chkAlt.CheckedChanged
        ' Handles Ctrl and Alt, so clearing the last of them also clears Shift and keeps the same
        ' rule when modifiers are removed.
        If Not chkCtrl.Checked AndAlso Not chkAlt.Checked Then
            chkShift.Checked = False
        End If
    End Sub

#End Region

End Class
