' Holds one period's attendance totals as public fields for callers to fill and read; the class
' computes nothing itself. Most values are kept as an hour and minute Integer pair, often with a
' Double alongside, grouped by kind of time: worked, absent, leave, late, early, and overtime
' tiers one to six under the N, WH and H suffixes. Option Compare Text makes string comparisons in
' this file ignore case, and Option Explicit requires every variable to be declared.
Option Compare Text
Option Explicit On
Public Class _Period
    ''' <summary>
    ''' Starts at 480 on every new instance, so code that reads it before assigning gets 480 rather
    ''' than the zero most numeric fields here start with.
    ''' </summary>
    Public H_PD As Integer = 480
    Public TSYear As String
    Public TSMonth As String
    Public TSPeriod As String
    Public StatusType As String
    ''' <summary>
    ''' SDate and TDate, like SDateOT and EDateOT, hold Date.MinValue until assigned.
    ''' </summary>
    Public SDate As Date
    Public TDate As Date
    Public WorkDec As Integer
    Public WorkD As Integer
    Public WorkH As Integer
    Public WorkM As Integer
    Public AbsentD As Integer
    Public AbsentH As Integer
    Public AbsentM As Integer
    Public WorkHoliday As Integer
    Public HolidayPay As Integer
    Public HoridayNoPay As Integer
    Public LeaveDD As Integer
    Public LeaveDH As Integer
    Public LeaveDM As Integer
    Public LeaveID As Integer
    Public LeaveIH As Integer
    Public LeaveIM As Integer
    Public ShiftN As Double
    Private _FoodN As Double
    Public Special1 As Double
    Public Special2 As Double
    Public Special3 As Double
    Public Special4 As Double
    ''' <summary>
    ''' Each overtime tier repeats the same triple of an hour count, a minute count and a Double for
    ''' the N, WH and H groups; all start at zero, so a tier nobody fills adds nothing to a sum.
    ''' </summary>
    Public OT1N_H As Integer
    Public OT1N_M As Integer
    Public OT1N_B As Double
    Public OT2N_H As Integer
    Public OT2N_M As Integer
    Public OT2N_B As Double
    Public OT3N_H As Integer
    Public OT3N_M As Integer
    Public OT3N_B As Double
    Public OT4N_H As Integer
    Public OT4N_M As Integer
    Public OT4N_B As Double
    Public OT5N_H As Integer
    Public OT5N_M As Integer
    Public OT5N_B As Double
    Public OT6N_H As Integer
    Public OT6N_M As Integer
    Public OT6N_B As Double
    Public OT1WH_H As Integer
    Public OT1WH_M As Integer
    Public OT1WH_B As Double
    Public OT2WH_H As Integer
    Public OT2WH_M As Integer
    Public OT2WH_B As Double
    Public OT3WH_H As Integer
    Public OT3WH_M As Integer
    Public OT3WH_B As Double
    Public OT4WH_H As Integer
    Public OT4WH_M As Integer
    Public OT4WH_B As Double
    Public OT5WH_H As Integer
    Public OT5WH_M As Integer
    Public OT5WH_B As Double
    Public OT6WH_H As Integer
    Public OT6WH_M As Integer
    Public OT6WH_B As Double
    Public OT1H_H As Integer
    Public OT1H_M As Integer
    Public OT1H_B As Double
    Public OT2H_H As Integer
    Public OT2H_M As Integer
    Public OT2H_B As Double
    Public OT3H_H As Integer
    Public OT3H_M As Integer
    Public OT3H_B As Double
    Public OT4H_H As Integer
    Public OT4H_M As Integer
    Public OT4H_B As Double
    Public OT5H_H As Integer
    Public OT5H_M As Integer
    Public OT5H_B As Double
    Public OT6H_H As Integer
    Public OT6H_M As Integer
    Public OT6H_B As Double

    Public ShifOT As Double
    Public FoodOT As Double
    Public ShifOVOT As Double
    Public FoodOVOT As Double
    Public LateH As Integer
    Public LateM As Integer
    Public LateB As Double
    Public EarlyH As Integer
    Public EarlyM As Integer
    Public EarlyB As Double
    Public OTTDK_03H As Integer
    Public OTTDK_03M As Integer
    Public OTTDK_05H As Integer
    Public OTTDK_05M As Integer
    Public ESS_ShiftH1 As Integer
    Public ESS_ShiftM1 As Integer
    Public ESS_ShiftH2 As Integer
    Public ESS_ShiftM2 As Integer
    Public ESS_ShiftH3 As Integer
    Public ESS_ShiftM3 As Integer

    ''' <summary>
    ''' Declared with upper bound 20, so the array holds 21 strings at indices 0 through 20, each
    ''' Nothing until set.
    ''' </summary>
    Public Leave(20) As String
    Public SummerLeave As String
    Public Start_EndDate As String
    Public SDateOT As Date
    Public EDateOT As Date
    Public SummerABS As String
    ''' <summary>
    ''' The explicit zero matches the default a Double already gets, so removing the initialiser
    ''' changes nothing.
    ''' </summary>
    Public WorkB As Double = 0
    Public late_1 As String
    Public late_2 As String
    Public late_3 As String
    Public late_4 As String
    Public WorkDayTana As String

    Public Brilanix_MLI As String
    Public Brilanix_MLD As String
    ''' <summary>
    ''' Unlike the other String fields, which start as Nothing, this one starts empty, so its Length
    ''' can be read or text appended without a null check.
    ''' </summary>
    Public pelvitia_OT As String = ""

    ''' <summary>
    ''' These fields are separate from the OT1N_H-style fields above and cover only tiers one to
    ''' five; writing one set leaves the other unchanged.
    ''' </summary>
    Public OT1NH As Integer
    Public OT1NM As Integer
    Public OT2NH As Integer
    Public OT2NM As Integer
    Public OT3NH As Integer
    Public OT3NM As Integer
    Public OT4NH As Integer
    Public OT4NM As Integer
    Public OT5NH As Integer
    Public OT5NM As Integer

    Public ckLogWorkOT As Integer

    Public Tmp_Audit1 As Double
    Public Tmp_Audit2 As Double
    Public Tmp_Audit3 As Double
    Public Tmp_Audit4 As Double
    Public Tmp_Audit5 As Double
    Public Tmp_Audit6 As Double
    Public Tmp_Audit7 As Double
    Public Tmp_Audit8 As Double
    Public Tmp_Audit9 As Double
    Public Tmp_Audit10 As Double

    ''' <summary>
    ''' Passes straight through to the private _FoodN with no checks, so any Double, negative
    ''' included, is stored as given.
    ''' </summary>
    Public Property FoodN As Double
        Get
            Return _FoodN
        End Get
        Set(value As Double)
            _FoodN = value
        End Set
    End Property

End Class
