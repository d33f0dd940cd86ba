Namespace EAManager
    ''' <summary>
    ''' One position of an employee's assignment as the EA request buffers write it: dates as
    ''' text the StringToDate routine reads, amounts and rates as numeric text, and up to 20 end
    ''' of bonus (EOB) codes.
    ''' </summary>
    Public Class EMPLOYEE_POSITION_RECORD
        Public PositionNumber As String
        Public SequenceNumber As String
        Public PrimaryPosition As String
        Public Days As String
        Public DateStart As String
        Public DateEnd As String
        Public AllowOverride As String
        Public MonthsYear As String
        Public DaysYear As String
        Public HoursDay As String
        Public WorkWeek As String
        Public PlacementSalarySchedule As String
        Public PlacementRange As String
        Public PlacementStep As String
        Public ScheduleEditFlag As String
        Public FrozenPlacement As String
        Public AdvPlacementSchedule As String
        Public AdvPlacementRange As String
        Public AdvPlacementStep As String
        Public AdvancedDate As String
        Public Percent As String
        Public SalaryYears As String
        Public ContractType As String
        Public WorkCalendar As String
        Public ShiftWork As String
        Public EffectiveDate As String
        Public BenefitFlag As String
        Public BasePay As String
        Public BaseProjection As String
        Public PayRate As String
        Public PaySchedule As String
        Public PayScheduleRateHour As String
        Public PayType As String
        Public UpdatePayDate As String
        Public SeniorityFlag As String
        Public TotalBonus As String
        Public TotalBonusProjection As String
        Public BenefitMask As String
        Public EOBBonusCodes() As EMPLOYEE_BONUS_CODE
        Public SeniorityDate As String
        Public Status As String
        Public LongBase As String
        Public AnnBase As String
        Public ContractNumber As String
        Public EODRecNum As String
        Public RecNumValid As String
    End Class
End Namespace
