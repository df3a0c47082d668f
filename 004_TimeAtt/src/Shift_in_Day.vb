''' <summary>
''' Holds one shift's definition for a work day in public fields: code and name, scheduled in, break
''' and out times, overtime ranges as strings, late and Beforce flags, food and shift amounts, and
''' auto-overtime limits. Its only logic is Total, which turns an "hours:minutes" string into
''' minutes stored in Total_TimeShift, and Clone, which gives a shallow copy that shares the L, DB
''' and MB arrays with the original.
''' </summary>
Public Class Shift_in_Day
    Public ckAddDay_of_Shift2 As Boolean = False
    Public WorkDay As Date
    Public Shift_Code As String
    Public ShiftName As String
    Public Shift_Type As Boolean = False
    Public SinceIn As DateTime '-null
    Public TimeIn As DateTime '-null
    Public Sine_Late As DateTime
    Public TimebreakS As DateTime '-null
    Public TimebreakS_tmpString As String
    Public TimebreakE As DateTime '-null

    Public ckShiftFood_Leave As Boolean = False
    Public Total_Break As String
    Public TimeOut As DateTime '-null
    Public Time_to_Shift As Integer
    Public Time_countHour As String
    Public Ck_BeforceTimebreak As Boolean = False
    Public ckb_LateTimeBreak As Boolean = False
    Public R_OT1 As String
    Public R_OT2 As String
    Public R_OT3 As String
    Public R_OT4 As String
    Public R_OT5 As String
    Public R_OT6 As String
    Public R_OT7 As String
    Public R_OT8 As String
    Public CkLate_N As Boolean
    Public CkBeforce_N As Boolean
    Public N_FoodD As Double
    Public N_FoodM As Double
    Public N_ShiftD As Double
    Public N_ShiftM As Double
    ' OT
    Public ckLate_OT As Boolean
    Public ckBeforce_OT As Boolean
    Public OT_FoodD As String
    Public OT_FoodM As String
    Public OT_ShiftD As String
    Public OT_ShiftM As String
    Public OverOT_Time As Integer
    Public OverTime_FoodD As String
    Public OverTime_FoodM As String
    Public OverTime_ShiftD As String
    Public OverTime_ShiftM As String
    Public Special_Minute As String
    Public OverTimeSpecialD As String
    Public OverTimeSpecialM As String

    Public ckFTimeIN As Boolean
    Public ckFTimeOut As Boolean
    '###########################################################
    Public ckCalOTAutoShiftA As Boolean
    Public CK_LimilOTLowA As Integer
    Public LimilOTAuto_A As Integer
    '############################################################
    Public ckCalOTAutoShift As Boolean
    Public CK_LimilOTLow As Integer
    Public LimilOTAuto_B As Integer
    Public ckMoveLate As Integer
    Public ckMoveBeforce As Integer
    Public N60_FoodD As Double
    Public N60_FoodM As Double
    Public N60_ShiftD As Double
    Public N60_ShiftM As Double

    ''' <summary>
    ''' L, DB and MB each have four slots, indices 0 to 3; as arrays they are shared between an
    ''' instance and its Clone.
    ''' </summary>
    Public L(3) As Double
    Public DB(3) As Double
    Public MB(3) As Double

    Public Crotron_Shift As String

    Public Total_TimeShift As Integer
    Public SH_1 As Double
    Public SH_2 As Double
    ''' <summary>
    ''' Parses hours and minutes from s and stores their sum in minutes in Total_TimeShift; any
    ''' exception while parsing leaves Total_TimeShift at 0 instead of propagating to the caller.
    ''' </summary>
    Public Sub Total(ByVal s As String)
        Dim str() As String
        Dim t(2) As Integer
        Try
            str = s.Split(":")
            ' Val reads the leading number of each part, so "08:30" gives 8 * 60 + 30 = 510 and
            ' "7:45:00" gives 465 with the third part ignored; text without a colon has no str(1)
            ' and throws into the Catch. Only slot 1 of t is ever used.
            t(1) = Val(str(0) + "") * 60 + Val(str(1))
            Total_TimeShift = t(1)
        Catch ex As Exception
            ' A null s or a missing colon ends here, so callers see 0 both for these failures and
            ' for an input such as "0:00".
            Total_TimeShift = 0
        End Try
    End Sub
    Public TShiftRam As String
    Public Day_or_Night As Integer
    Public CountShift As Double
    ''' <summary>
    ''' Shallow copy via MemberwiseClone: scalar and string fields are copied, while L, DB and MB
    ''' stay shared with the original, so changing L(0) on the copy changes it on both.
    ''' </summary>
    Public Function Clone() As Shift_in_Day
        Return DirectCast(Me.MemberwiseClone(), Shift_in_Day)
    End Function
    'NewV9
    Public CKHreal As Boolean
    'NewV9
    Public LateCutShift As Integer

    Public splitShift As Boolean = False
    Public Total_BreakMinute As Integer
    Public ckShiftkiTo As Boolean = False

    Public LamptanOT As String = ""
    Public FoodMMthD As Double
    Public FoodMMthM As Double

    Public Compart1 As String
    Public Compart2 As String
    Public Compart3 As String
    Public Compart4 As String
    Public Compart5 As String
    Public Compart6 As String
    Public Compart7 As String
    Public Compart8 As String
    Public Compart9 As String
    Public Compart10 As String
    Public Compart11 As String
    Public Compart12 As String
    Public Compart13 As String
    Public Compart14 As String
    Public Compart15 As String
    Public Compart16 As String
    Public Start_Break As String = ""
    Public Nchow_Break1 As String = ""
    Public Nchow_Break2 As String = ""

    Public Time_BreakOT As DateTime

    Public CkLateOT As Boolean = False

    Public BreakOT As Integer = 0
    Public CKnotPayOT As Boolean = False
    ''' <summary>
    ''' Empty; starting values come from the field initializers, and the rest take language
    ''' defaults.
    ''' </summary>
    Public Sub New()

    End Sub
End Class
''' <summary>
''' Separate small type holding a shift name, a Time_to_Shift integer and T_TimeOut, whose Nothing
''' initializer makes it DateTime.MinValue until set.
''' </summary>
Public Class Shift_1_old
    Public T_TimeOut As DateTime = Nothing
    Public Time_to_Shift As Integer
    Public ShiftName As String
End Class
