Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
    ''' <summary>
    ''' Fixed-width request for the step amounts of one range. Widths 2+2+2+4+2+1 plus 20 spaces
    ''' give the 33 characters of BUFFERSIZE.
    ''' </summary>
    Public Class SALARY_SCHEDULE_STEPS_REQUEST_BUFFER

        ''' <summary>
        ''' Holds the six request values passed to the constructor and turns them into one
        ''' fixed-width string in ToString, fitting each value to its width with
        ''' CoreRoutines.GetFixedLengthString. The field order in ToString sets each value's
        ''' position in the request.
        ''' </summary>
        Private _theDINO As String
        Private _theFY As String
        Private _theSalaryScheduleNo As String
        Private _theRangeNo As String
        Private _theStepNo As String
        Private _theControlMode As String
        Private _RFU As String
        ''' <summary>
        ''' Used as the StringBuilder's starting capacity, so it should be kept equal to the sum of
        ''' the field widths if any width changes.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 33

        ''' <summary>
        ''' Values are stored as given; they are fitted to their widths only when ToString runs.
        ''' </summary>
        Public Sub New(ByVal theDINO As String, ByVal theFY As String, ByVal theSalaryScheduleNo As String, ByVal theRangeNo As String, ByVal theStepNo As String, ByVal theControlMode As String)
            With Me
                ._theDINO = theDINO
                ._theFY = theFY
                ._theSalaryScheduleNo = theSalaryScheduleNo
                ._theRangeNo = theRangeNo
                ._theStepNo = theStepNo
                ._theControlMode = theControlMode
            End With
        End Sub

        Public Overrides Function ToString() As String
            Dim tmpstring As New System.Text.StringBuilder(BUFFERSIZE)
            With tmpstring
                ' Positions follow append order: DINO 1-2, FY 3-4, schedule 5-6, range 7-10, step
                ' 11-12, control mode 13.
                .Append(CoreRoutines.GetFixedLengthString(Me._theDINO, 2, Space(1), False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theFY, 2, Space(1), False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theSalaryScheduleNo, 2, Space(1), False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theRangeNo, 4, Space(1), False))
                ' The step number uses "0" as its fill character, while every other field uses a
                ' space.
                .Append(CoreRoutines.GetFixedLengthString(Me._theStepNo, 2, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(Me._theControlMode, 1, Space(1), False))
                ' The 20 spaces fill positions 14 to 33, since 13 + 20 = 33.
                .Append(Space(20))
            End With
            ToString = tmpstring.ToString
        End Function


    End Class
End Namespace
