Imports System.Data.OleDb, Utility
''' <summary>
''' One person's shift codes and holiday flags for a day and the next day.
''' </summary>
Public Class Person_ShiftTime
    Private _Shift_in_Day_1 As String = "" 'Mo dau cua Dat_ID
    Public Shift_in_Day_2 As String 'Mo dau cua Dat_ID
    Public Ck_Holiday_in_Day As Boolean 'Ca Dat_ID là ngày lễ nếu =True
    Public CK_OT1 As Boolean 'dang ky tang ca trong ngay
    Public CK_OT2 As Boolean  'dang ky thay doi ca lam viec cp1900
    Public Shift_Next_Day As String 'Mo dau cua Dat_ID 
    Public Ck_Holiday_Next_Day As Boolean 'Ca Dat_IDcua ngay Next là ngày lễ nếu =True
    Public Ck_CompanyHoliday_Day As Boolean 'Ke thua tu bang ngay Holiday
    Public Ck_CompanyHoliday_NextDay As Boolean 'Ke thua tu bang ngay Holiday
    Public CompanyHoliday_Name As String 'Ke thua tu bang ngay Holiday
    Public CompanyHoliday_Notpay As Boolean 'Ke thua tu bang ngay Holiday
    Public ckTDKHDS As Boolean 'Kiem tra trung nhau
    Public Shift_in_Day_2_OTPaln As String = "" ' nuuawn ca cp100

    Public Property Shift_in_Day_1 As String
        Get
            Return _Shift_in_Day_1
        End Get
        Set(ByVal Value As String)

            _Shift_in_Day_1 = Value
        End Set
    End Property

    ''' <summary>
    ''' This is a shallow copy. All fields are strings or booleans, so the copy does not share
    ''' changes with the original.
    ''' </summary>
    Public Function Clone() As Person_ShiftTime
        Return DirectCast(Me.MemberwiseClone(), Person_ShiftTime)
    End Function

End Class
