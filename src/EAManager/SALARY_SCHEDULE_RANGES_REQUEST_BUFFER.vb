' Builds the 27-character request for salary schedule ranges. It holds two characters each for the
' DINO value, the fiscal year and the schedule number, one for the control mode, and 20 spaces of
' reserved filler. The constructor only stores the values, and ToString does the formatting.
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
    Public Class SALARY_SCHEDULE_RANGES_REQUEST_BUFFER

        Private _theDINO As String
        Private _theFY As String
        Private _theSalaryScheduleNo As String
        Private _theControlMode As String
        Private _RFU As String
        Public Shared ReadOnly BUFFERSIZE As Integer = 27

        Public Sub New(ByVal theDINO As String, ByVal theFY As String, ByVal theSalaryScheduleNo As String, ByVal theControlMode As String)
            With Me
                ._theDINO = theDINO
                ._theFY = theFY
                ._theSalaryScheduleNo = theSalaryScheduleNo
                ._theControlMode = theControlMode
            End With
        End Sub

        Public Overrides Function ToString() As String
            Dim tmpstring As New System.Text.StringBuilder(BUFFERSIZE)
            With tmpstring
                .Append(CoreRoutines.GetFixedLengthString(Me._theDINO, 2, Space(1), False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theFY, 2, Space(1), False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theSalaryScheduleNo, 2, Space(1), False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theControlMode, 1, Space(1), False))
                ' The 20-space filler brings 2+2+2+1 up to BUFFERSIZE, 27.
                .Append(Space(20))
            End With
            ToString = tmpstring.ToString
        End Function

    End Class
End Namespace
