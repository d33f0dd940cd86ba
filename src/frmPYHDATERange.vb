' Date-range dialog: it starts from two date strings given to the constructor and, if either fails
' to parse, uses the most recent 1 July before today through today. Load puts these dates into the
' two pickers. OK needs both pickers to show a value, then stores the range as short date strings
' in the settings and closes the form. Load and FormClosed each pass the form to WindowMenu_Add.
Imports System.Windows.Forms
Imports TELTANORSystem.GUI.Controls

Public Class frmPYHDATERange

    Private _startDate As DateTime
    Private _endDate As DateTime

    Public Sub New(ByVal startDate As String, ByVal endDate As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' If either string fails to parse, both dates fall back to the defaults, so a good
            ' start date is dropped when only the end is bad.
            _startDate = DateTime.Parse(startDate)
            _endDate = DateTime.Parse(endDate)
        Catch ex As Exception
            _startDate = getDefaultStartDate()
            _endDate = getDefaultEndDate()
        End Try

    End Sub

    Private Sub frmPYHDATERange_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmPYHDATERange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .dtpFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.qdpCheckStyleOnOff
            .dtpFrom.Value = _startDate
            .dtpTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.qdpCheckStyleOnOff
            .dtpTo.Value = _endDate
        End With
        WindowMenu_Add(Me, Description(), False)
    End Sub

    Friend Shared Function getDefaultStartDate() As DateTime
        Dim currentYear As Integer = DateTime.Today.Year
        Dim defaultStartDate As New DateTime(currentYear, 7, 1)

        ' The test is strictly later, so on 1 July itself the previous year's 1 July is returned.
        If (DateTime.Today > defaultStartDate) Then
            Return defaultStartDate
        Else
            Return New DateTime(currentYear - 1, 7, 1)
        End If

    End Function

    Friend Shared Function getDefaultEndDate() As DateTime
        Return DateTime.Today
    End Function

    Private Shared Function ValidateDates(ByVal startDate As DateTime, ByVal endDate As DateTime) As Boolean
        ' A year of 1899 in either date is rejected.
        If startDate.Year = 1899 Then
            Return False
        End If
        If endDate.Year = 1899 Then
            Return False
        End If
        ' Equal dates fail, so the start must be strictly earlier than the end.
        Return startDate < endDate
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both pickers must show a value before Value is read.
        If dtpFrom.ValueOnScreen Is Nothing OrElse dtpTo.ValueOnScreen Is Nothing Then
            MsgBox("Please enter a valid date range", MsgBoxStyle.Exclamation, "PYHDATE Range Selector")
            Return
        End If

        Dim startDate As DateTime = dtpFrom.Value
        Dim endDate As DateTime = dtpTo.Value
        If ValidateDates(startDate, endDate) Then
            ' Short date strings are the form the constructor parses back when the dialog is
            ' opened with these settings.
            SettingsPYHDATEStartDate = startDate.ToShortDateString()
            SettingsPYHDATEEndDate = endDate.ToShortDateString()
            Me.Close()
        Else
            MsgBox("Please enter a valid date range", MsgBoxStyle.Exclamation, "PYHDATE Range Selector")
            Return
        End If
    End Sub

    Private Function Description() As String
        Return Me.Text()
    End Function

End Class
