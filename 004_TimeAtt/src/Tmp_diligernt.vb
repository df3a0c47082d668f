''' <summary>
''' Holds one record of values as public fields with no methods or validation, so callers read and
''' write them directly and each field starts at its type default (0, False or Nothing).
''' </summary>
Public Class Tmp_diligernt
    Public Diligent_Year As Integer
    Public Diligent_Month As Integer
    Public Diligent_Period As Integer
    Public ID_Diligent As Integer
    Public B_Diligent As Double
    Public B_Level As Integer
    Public Note1 As Integer
    Public Note2 As Integer
    ''' <summary>
    ''' Each of these four arrays is declared with upper bound 21, so it has 22 elements indexed 0
    ''' through 21; one index names the matching slot across all four.
    ''' </summary>
    Public ck_Leave(21) As Boolean
    Public ST_Leave(21) As String
    Public C_Leave(21) As Double
    Public C_SumLeave(21) As Double
    ''' <summary>
    ''' Fields sharing a suffix form a group of a Boolean, a String and Integer values; nothing here
    ''' ties them together, so callers keep each group consistent.
    ''' </summary>
    Public ck_Abs As Boolean
    Public st_Abs As String
    Public C_Abs As Integer
    Public ck_NoIn As Boolean
    Public st_NoIn As String
    Public c_NoIn As Integer
    Public ck_NoInBreak As Boolean
    Public st_NoInbreak As String
    Public c_NoInBreak As Integer
    Public ck_NoOut As Boolean
    Public st_NoOut As String
    Public C_NoOut As Integer
    Public ck_NoOutBreak As Boolean
    Public st_NoOutBreak As String
    Public c_NoOutBreak As Integer
    ''' <summary>
    ''' This group has no Integer field.
    ''' </summary>
    Public ck_AbsOt As Boolean
    Public st_AbsOt As String
    Public ck_Late As Boolean
    Public st_late As String
    Public C_Late As Integer
    Public S_Late As Integer
    Public ck_LateBreak As Boolean
    Public st_lateBreak As String
    Public C_LateBreak As Integer
    Public S_LateBreak As Integer
    Public ck_Early As Boolean
    Public st_Early As String
    Public C_Early As Integer
    Public S_Early As Integer
    Public ck_EarlyBreak As Boolean
    Public st_EarlyBreak As String
    Public C_EarlyBreak As Integer
    Public S_EarlyBreak As Integer
    Public Ck_DayDec As Boolean
    Public Ck_CountDay As Integer
    ''' <summary>
    ''' These are five separate fields, not an array, so code must name each one.
    ''' </summary>
    Public LimitOT1 As Integer
    Public LimitOT2 As Integer
    Public LimitOT3 As Integer
    Public LimitOT4 As Integer
    Public LimitOT5 As Integer
    Public ck_LateBreakOT As Boolean
    Public st_lateBreakOT As String
    Public C_LateBreakOT As Integer
    Public S_LateBreakOT As Integer
End Class
