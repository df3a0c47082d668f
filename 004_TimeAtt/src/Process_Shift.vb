''' <summary>
''' Holds, in public fields, the state for one person on one work day: person ID and date, shift
''' strings, time-in and time-out values with their late and Beforce flags and minute totals, leave
''' arrays, overtime minute counts and rates, and per-day money amounts. The class has no processing
''' logic; every member is a public field except C_Dec, a pass-through property over a private
''' field. Clone gives a shallow copy, so scalar and string fields can be changed on the copy alone,
''' while every array stays shared with the original.
''' </summary>
Public Class Process_Shift

    Public PersonID As Integer
    Public WorkDay As Date
    '_________Shift________
    Public ShiftDay As String
    Public OrderShift_in_day As String
    Public Shift_ckot As Boolean = False
    Public Type_Emp As String
    '_ TimeIn TimeOut
    Public CkTimeIn As Boolean
    Public Time_in As Date
    Public CkNO_TimeIn As Boolean
    Public Time_Out As Date
    Public CkTimeOut As Boolean
    Public CkNO_TimeOut As Boolean
    Public TimebreakS As DateTime '-null
    Public TimebreakE As DateTime '-null
    Public CkLate As Boolean
    Public CkBeforce As Boolean
    Public Late_Total As Integer
    Public Beforce_Total As Integer
    Public Ck_BeforceTimebreak As Boolean
    Public CK_NoTimeBreakE As Boolean
    Public BeforceBreak_Total As Integer
    Public ckb_LateTimeBreak As Boolean
    Public Ck_NoTimeBreakS As Boolean
    Public LateBreak_Total As Integer
    'Leave
    Public LeaveI(30) As Integer
    Public LeaveD(30) As Integer
    Public Memo_LeaveI(30) As String
    Public Memo_LeaveD(30) As String
    Public TLeaveD As Integer
    Public TLeaveI As Integer
    ''' <summary>
    ''' Upper bound 2 gives three slots, indices 0 to 2, the same size as cknopayDiligent and
    ''' STimeinout_BreakOT below.
    ''' </summary>
    Public TLeaveS(2) As String
    Public CkTypeLeave_Full As Boolean
    Public CkTypeLeave_HA As Boolean
    Public CkTypeLeave_HB As Boolean
    Public CkTypeLeave_HA_Money As Boolean = False
    Public CkTypeLeave_HB_Money As Boolean = False
    Public CkTypeLeave_HS As Boolean

    'Over Time
    Public OTA_I1 As Integer
    Public OTA_I2 As Integer
    Public OTA_I3 As Integer
    Public OTA_I4 As Integer
    Public OTA_I5 As Integer
    Public OTA_I6 As Integer
    Public TypeOT As String
    Public OTA1 As Integer
    Public OTA2 As Integer
    Public OTA3 As Integer
    Public OTA4 As Integer
    Public OTA5 As Integer
    Public OTA6 As Integer
    Public OT_AB As Double
    Public OTB1 As Integer
    Public OTB2 As Integer
    Public OTB3 As Integer
    Public OTB4 As Integer
    Public OTB5 As Integer
    Public OTB6 As Integer
    Public OT_BB As Double
    Public OTH6B As Double

    Public OTH1 As Integer
    Public OTH2 As Integer
    Public OTH3 As Integer
    Public OTH4 As Integer
    Public OTH5 As Integer
    Public OTH6 As Integer
    Public OT_HB As Double
    Public OTHH1 As Integer
    Public OTHH2 As Integer
    Public OTHH3 As Integer
    Public OTHH4 As Integer
    Public OTHH5 As Integer
    Public OTHH6 As Integer
    Public OT_HHB As Double

    'Company : Date Leave-date OT
    Public C_inc As Integer

    ''' <summary>
    ''' Backing store for C_Dec; the property neither checks nor converts, so any Integer, negative
    ''' included, is stored and read back unchanged, and MemberwiseClone copies this field directly.
    ''' </summary>
    Private _C_Dec As Integer
    Public Property C_Dec() As Integer
        Get
            Return _C_Dec
        End Get
        Set(ByVal value As Integer)
            _C_Dec = value
        End Set
    End Property

    Public C_incS As String
    Public C_DecS As String

    Public PayHoliday As Integer
    Public M_Note As String
    Public M_NoteE As String
    Public M_Note2 As String
    Public Ck_Day_Dec As Integer
    Public Day_Food As Double
    Public Day_Wages As Double
    Public Day_FoodOT As Double
    Public Day_WagesOT As Double
    Public Day_Food_OverOT As Double
    Public Day_Wages_OverOT As Double
    Public Day_Special As Double

    Public C_Late As Integer
    Public C_Beforce As Integer
    Public Late_TimeIn_Cut As Integer
    Public Beforce_TimeOut_Cut As Integer
    Public Special1 As Double
    Public Special2 As Double
    Public Special3 As Double
    Public Special4 As Double
    '###############################################
    Public Type_OT As Boolean = False
    Public ID_JobOT As Integer = 0
    Public CKRequestOT As Boolean = False
    Public ckTDKHDS As Boolean
    Public ID_Shifttemplate As Integer
    Public ID_PlateHoliday As Integer
    ''' <summary>
    ''' Nine slots, indices 0 to 8, as with SMachine; TmpTimeS has five. Like every array field here
    ''' it is a reference, so a Clone shares it with the original rather than getting its own copy.
    ''' </summary>
    Public STimeinout(8) As String
    Public cknopayDiligent(2) As Boolean
    Public TmpTypeOTHospital As String
    Public StatusinOut As String
    Public TmpTimeS(4) As String
    Public SMachine(8) As String
    Public ck_ObmevikHoliday As Boolean
    'ใช้สเอาไว้สำหรับดูแค่ว่าข้อมูลนี้ถูกแก้ เพื่อ maps เครื่องที่จะลบ เพิ่ม
    Public Ck_EditRecord As Boolean
    Public OTP1 As Double
    Public OTP2 As Double
    Public OTP3 As Double
    Public OTP4 As Double
    Public OTP5 As Double
    Public OTP6 As Double

    '############################################
    Public Shift1_Hospital As String
    Public Shift2_Hospital As String
    Public Pay_Shutdown As Double = 0
    Public Doc_Sick As Boolean = False
    Public CM2_User As Double = 0
    Public Doc_Cm2_Dep_Manager As Double = 0
    Public CkTimein_ToShift As Boolean = False
    Public CkTimeout_ToShift As Boolean = False
    Public Ck_JuratTranShift As Integer = 0
    Public Note_JuratTranShift As String = ""
    Public TimeOT As String = ""
    Public MemoTimeOT As String = ""
    Public typeS_Travel_Rentador As Integer = 0 ' 0 1 

    ''' <summary>
    ''' Eight Double fields declared on one line, each explicitly starting at 0.
    ''' </summary>
    Public tmp_1 As Double = 0, tmp_2 As Double = 0, tmp_3 As Double = 0, tmp_4 As Double = 0, tmp_5 As Double = 0, tmp_6 As Double = 0, tmp_7 As Double = 0, tmp_8 As Double = 0

    Public CkLeaveCod_Shift1 As Boolean = False

    ''' <summary>
    ''' Assigning Nothing to a DateTime gives DateTime.MinValue, not a null, so an unset value in
    ''' these and the other DateTime fields below reads as that minimum date; a test for "not set"
    ''' has to compare against DateTime.MinValue.
    ''' </summary>
    Public RequiemOTS_In As DateTime = Nothing
    Public RequiemOTS_Out As DateTime = Nothing
    Public RequiemOTE_In As DateTime = Nothing
    Public RequiemOTE_Out As DateTime = Nothing

    Public Tmp_TimeShiftToShift As DateTime = Nothing
    Public TimeIn_BreakOT As DateTime ' requimot
    Public TimeOut_BreakOT As DateTime ' requimot
    Public STimeinout_BreakOT(2) As String
    Public LateOT As Integer
    Public Shift_To_Shift As Boolean
    Public Unfinish_Work As String = ""
    Public Unfinish_Work_US As String = ""

    Public TmpTime_In As DateTime = Nothing
    Public TmpTime_Out As DateTime = Nothing

    Public Time_Car1 As DateTime
    Public Time_Car2 As DateTime
    Public Time_Car3 As DateTime

    Public Requiem_OTS_In_only As DateTime = Nothing
    Public Requiem_OTS_Out_only As DateTime = Nothing
    Public Requiem_OTS_In_WorkDay As DateTime = Nothing
    Public Requiem_OTS_Out_WorkDay As DateTime = Nothing


    ''' <summary>
    ''' MemberwiseClone makes a shallow copy: Integer, Double, Boolean, Date and String fields
    ''' become independent in the copy, since strings are immutable, but every array field, such as
    ''' LeaveI, STimeinout or SMachine, still points to the same array, so writing LeaveI(0) on the
    ''' copy also changes it on the original.
    ''' </summary>
    Public Function Clone() As Process_Shift
        Return DirectCast(Me.MemberwiseClone(), Process_Shift)
    End Function
    ''' <summary>
    ''' Does nothing; all starting values come from the field initializers, and fields without one
    ''' take the language defaults of 0, False, Nothing or DateTime.MinValue.
    ''' </summary>
    Public Sub New()

    End Sub
End Class
