' Supplies the control's fixed host size, an employee property whose setter triggers a search, a
' collector of required-field controls, and the Load handler that prepares the row menu.
' GetRequiredFields picks visible controls tagged "R" in grpGroupBox, skipping plain TELTANORLabel
' instances. Load first makes sure _Details holds at least one element, then sets menu icons and
' raises events that disable the row and save buttons.
Imports TELTANORSystem.StringUtilities
Imports TELTANORSystem.Files
Imports TELTANORSystem.GlobalServerCalls
Imports TELTANORSystem.AuditRoutines
Imports TELTANORSystem.Validators
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    ' user control events

#End Region

#Region "Properties"

    ''' <summary>
    ''' Used to handle custom sizing for this form in the QSSMDI
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            ' The size is shared and fixed, so every instance reports 827 by 487.
            Dim tmpS As New Size(827, 487)
            Return tmpS
        End Get
    End Property

    ''' <summary>
    ''' The Currently selected employee
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            ' The value is stored before the search runs, so the search can read the new employee
            ' through this property.
            _CurrentEmployee = value
            ' An employee whose SSN is Nothing is stored without any search.
            If Not value.SSN Is Nothing Then
                Search(value.SSN)
            End If
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Get The Required Fields for Validation
    ''' </summary>
    Friend Function GetRequiredFields() As Control()

        Dim tmpControlArray() As Control = Nothing
        Dim tmpCounter As Integer = 0

        ' Only direct children of the group box are checked; controls nested inside other
        ' containers are not reached.
        For Each ctl As Control In grpGroupBox.Controls

            If Not ctl.Tag Is Nothing Then

                ' This is an exact type match, so a control derived from TELTANORLabel is not
                ' skipped by this test.
                If ctl.GetType Is GetType(TELTANORLabel) Then
                    Continue For
                ElseIf ctl.Visible = False Then
                    Continue For
                End If

                ' Tags of any type other than String are ignored.
                If ctl.Tag.GetType Is GetType(String) Then

                    Dim tmpTagString As String = CType(ctl.Tag, String)
                    ' The match is case-sensitive after trimming, so " R " counts but "r" does
                    ' not.
                    If Trim(tmpTagString) = "R" Then
                        ' The array grows by one per match; after three matches it spans indices 0
                        ' to 2.
                        ReDim Preserve tmpControlArray(tmpCounter)
                        tmpControlArray(tmpCounter) = ctl
                        tmpCounter += 1
                    End If

                End If

            End If

        Next

        ' Returns Nothing, not an empty array, when no control matches.
        Return tmpControlArray

    End Function

#End Region


    Private Sub ucRCA002_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing _Details becomes a one-element array.
        If _Details Is Nothing Then
            ReDim _Details(0)
        End If

        SetupMenuAndButton(tscmEditRow, Nothing, "icoPENCILSMALL24", Nothing)
        SetupMenuAndButton(tscmAddRow, Nothing, "icoCREATE24", Nothing)
        SetupMenuAndButton(tscmDeleteRow, Nothing, "icoDELETE24", Nothing)
        SetupMenuAndButton(tscmDeleteAll, Nothing, "icoDELETEALL24", Nothing)
        SetupMenuAndButton(tscmUpdateRow, Nothing, "icoCHECKSINGLE24", Nothing)
        RaiseEvent EnableAddRowButton(False)
        RaiseEvent EnableEditRowButton(False)
        RaiseEvent EnableDeleteRowButton(False)
        RaiseEvent EnableUpdateRowButton(False)
        RaiseEvent EnableSaveButton(False)

    End Sub


End Class
