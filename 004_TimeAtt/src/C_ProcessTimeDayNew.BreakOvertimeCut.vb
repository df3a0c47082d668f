' Adjusts one day's processed attendance record in three ways. First, it trims the break overtime
' amounts OTB6 down to OTB1 by a deduction worked out from their total. Second, it credits break
' overtime when a type B overtime request exists for the date and the punches cover the break
' window. Third, it snaps times to configured minute values. Every method reads or writes class
' state shared with the rest of the day processing (Process_in_Day, Shift_in_Day1, ds_Table,
' drEmp). The three rounding functions read drBeltanix, so Load_Beltanix must run before them.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class C_ProcessTimeDayNew
#Region "ตัดงาน"

    Public Sub CutOT_BreakBeltalio()
        '*** คำนวณ OTB6 123
        Dim Hour As Integer
        ' The deduction is (whole multiples of FoodMMthD in the OTB total) times FoodMMthM, using
        ' integer division, so FoodMMthD must be nonzero. For example, a total of 600 with
        ' FoodMMthD 240 and FoodMMthM 30 gives 600\240 = 2, and 2*30 = 60 to remove.
        Hour = ((Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) \ Shift_in_Day1.FoodMMthD) * Shift_in_Day1.FoodMMthM
        ' The deduction is taken from the highest bucket first: OTB6, then OTB5, down to OTB1.
        ' Each bucket gives up at most what it holds, and the rest carries to the next one. With
        ' 60 to remove and OTB6 = 40, OTB6 becomes 0 and 20 comes out of OTB5. Any amount left
        ' after OTB1 is dropped.
        If Hour > 0 And Process_in_Day.OTB6 > 0 Then
            If Process_in_Day.OTB6 >= Hour Then
                Process_in_Day.OTB6 = Process_in_Day.OTB6 - Hour
                Hour = 0
            Else
                Hour = Hour - Process_in_Day.OTB6
                Process_in_Day.OTB6 = 0
            End If
        End If
        If Hour > 0 And Process_in_Day.OTB5 > 0 Then
            If Process_in_Day.OTB5 >= Hour Then
                Process_in_Day.OTB5 = Process_in_Day.OTB5 - Hour
                Hour = 0
            Else
                Hour = Hour - Process_in_Day.OTB5
                Process_in_Day.OTB5 = 0
            End If
        End If
        If Hour > 0 And Process_in_Day.OTB4 > 0 Then
            If Process_in_Day.OTB4 >= Hour Then
                Process_in_Day.OTB4 = Process_in_Day.OTB4 - Hour
                Hour = 0
            Else
                Hour = Hour - Process_in_Day.OTB4
                Process_in_Day.OTB4 = 0
            End If
        End If
        If Hour > 0 And Process_in_Day.OTB3 > 0 Then
            If Process_in_Day.OTB3 >= Hour Then
                Process_in_Day.OTB3 = Process_in_Day.OTB3 - Hour
                Hour = 0
            Else
                Hour = Hour - Process_in_Day.OTB3
                Process_in_Day.OTB3 = 0
            End If
        End If
        If Hour > 0 And Process_in_Day.OTB2 > 0 Then
            If Process_in_Day.OTB2 >= Hour Then
                Process_in_Day.OTB2 = Process_in_Day.OTB2 - Hour
                Hour = 0
            Else
                Hour = Hour - Process_in_Day.OTB2
                Process_in_Day.OTB2 = 0
            End If
        End If
        If Hour > 0 And Process_in_Day.OTB1 > 0 Then
            If Process_in_Day.OTB1 >= Hour Then
                Process_in_Day.OTB1 = Process_in_Day.OTB1 - Hour
                Hour = 0
            Else
                Hour = Hour - Process_in_Day.OTB1
                Process_in_Day.OTB1 = 0
            End If
        End If
    End Sub
#End Region

#Region "Case Fixed OT.B"
    Sub OT_5(ByVal TDate As Date)
        Dim dr As DataRow
        Dim EndM, EdateM As Date
        ' Only runs for a day that has a usable clock-out.
        If Process_in_Day.CkTimeOut = False Then Exit Sub
        If Process_in_Day.CkNO_TimeOut = True Then Exit Sub

        ' Takes type B requests dated exactly TDate, with CkOTNormal_Hospital appended as an extra
        ' filter. Only the first matching row is used.
        draOTNormal_1 = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='B' and  ( OT_Date  >= '" & ConvertDateF(TDate) & "' AND  OT_Date  <= '" & ConvertDateF(TDate) & "')  " & CkOTNormal_Hospital)
        If draOTNormal_1.Length <= 0 Then Exit Sub
        dr = draOTNormal_1(0)
        If LoginTime.TypeProcess <> 63 Then
            Process_in_Day.ID_JobOT = Val(dr("ID_JobOT") & "")
        End If
        If LoginTime.TypeProcess = 69 Then
            Process_in_Day.CM2_User = Val(dr("Cmb2id") & "")
            Process_in_Day.Doc_Cm2_Dep_Manager = Val(dr("DocId") & "")
        End If
        '*** เพิ่มรหัสพนักงาน CM2 เข้าไปในระบบ OT_Request
        If LoginTime.TypeProcess = EmName_VB.P85_Galmeno Or LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
            Process_in_Day.CM2_User = Val(dr("Cmb2id") & "")
            Process_in_Day.TimeOT = dr("OT_TimeS") & "-" & dr("OT_TimeE")
            Try
                ' OT_ToTalTime is read as "hours:minutes" and stored as total minutes, so "2:30"
                ' becomes 150. A value that cannot be split or indexed stores "0" instead.
                Dim tmp_Time = Split(dr("OT_ToTalTime"), ":")
                Process_in_Day.MemoTimeOT = Val(tmp_Time(0)) * 60 + Val(tmp_Time(1))
            Catch ex As Exception
                Process_in_Day.MemoTimeOT = "0"
            End Try
        End If
        '*** เพิ่มรหัส cm8 ระบบ OT_Request
        If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
            Process_in_Day.CM2_User = drEmp("Cmb2ID")
            Process_in_Day.TimeOT = dr("OT_TimeS") & "-" & dr("OT_TimeE")
            Process_in_Day.MemoTimeOT = dr("OT_comment") & ""

        End If
        Process_in_Day.Type_OT = dr("Type_OT")
        Process_in_Day.CKRequestOT = True
        ' Equal start and end times mean the whole break (TimebreakS to TimebreakE) is requested.
        ' Otherwise the request times are placed on real dates around the shift.
        If dr("OT_TimeS") <> dr("OT_TimeE") Then
            ' A start at or after the end means the request crosses midnight. The start goes on
            ' the TimeIn day, or on the next day when the break itself begins after the TimeIn
            ' day, and the end goes on the day after the start.
            If dr("OT_TimeS") >= dr("OT_TimeE") Then
                If Shift_in_Day1.TimebreakS.Date = Shift_in_Day1.TimeIn.Date Then
                    EndM = CDateTime(Shift_in_Day1.TimeIn.Date, dr("OT_TimeS") & "")
                Else
                    EndM = CDateTime(Shift_in_Day1.TimeIn.Date.AddDays(1), dr("OT_TimeS") & "")
                End If
                EdateM = CDateTime(EndM.AddDays(1), dr("OT_TimeE") & "")
            Else
                EndM = CDateTime(Shift_in_Day1.TimeIn.Date, dr("OT_TimeS") & "")
                EdateM = CDateTime(EndM, dr("OT_TimeE") & "")
            End If
            ' A start that falls before SinceIn is moved to the next day. If that pushes it past
            ' the break end, it falls back to the break start.
            If EndM < Shift_in_Day1.SinceIn Then
                EndM = EndM.AddDays(1)
                If EndM > Shift_in_Day1.TimebreakE Then EndM = Shift_in_Day1.TimebreakS
            End If
            If EndM <= Shift_in_Day1.TimebreakS Then EndM = Shift_in_Day1.TimebreakS
            If EdateM >= Shift_in_Day1.TimebreakE Then EdateM = Shift_in_Day1.TimebreakE
            '*** ขอทำงานเกิน
        Else
            EdateM = Shift_in_Day1.TimebreakE
            EndM = Shift_in_Day1.TimebreakS
        End If
        ' Repairs the window when the start landed on a later date than the end. If the start is
        ' still after the end, the end becomes the break end.
        If EndM.Date > EdateM.Date Then
            EdateM = EdateM.AddDays(1)
        End If
        If EndM > EdateM Then
            EdateM = Shift_in_Day1.TimebreakE
        End If
        ' Clamps both ends into the shift break window. A request of 11:30–12:45 against a
        ' 12:00–13:00 break becomes 12:00–12:45.
        If EndM < Shift_in_Day1.TimebreakS Then EndM = Shift_in_Day1.TimebreakS
        If EndM > Shift_in_Day1.TimebreakE Then EndM = Shift_in_Day1.TimebreakE
        If EdateM < Shift_in_Day1.TimebreakS Then EdateM = Shift_in_Day1.TimebreakS
        If EdateM > Shift_in_Day1.TimebreakE Then EdateM = Shift_in_Day1.TimebreakE
        If Process_in_Day.CkNO_TimeIn = False And Process_in_Day.CkNO_TimeOut = False Then
            ' Break overtime is granted only when both punches exist and the punches span the
            ' whole window. TypeOTBreak 1 computes the amount from the window, 2 pays the
            ' employee's fixed OT_Break, and 3 pays the request's OT_Money. Any other value
            ' credits nothing.
            If Process_in_Day.Time_in <= EndM And Process_in_Day.Time_Out >= EdateM Then
                Select Case dr("TypeOTBreak")
                    Case 1
                        Cal_OT_person.Cal_ROT(EndM, EdateM, Process_in_Day, "H", Companysetup, Process_in_Day.TypeOT, drEmp)
                    Case 2
                        Process_in_Day.OT_HHB = drEmp("OT_Break")
                    Case 3
                        Process_in_Day.OT_HHB = dr("OT_Money")
                End Select

            End If
        End If
    End Sub
#End Region

#Region "Beltanix"
    Sub Load_Beltanix()
        Dim I As Integer = 0
        Try
            ' Clearing fails harmlessly when the table has not been loaded yet.
            ds_Table.Tables("TAM_BeltanixCUTOT").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT * FROM  TAM_BeltanixCUTOT "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_BeltanixCUTOT", False)
        ' Only the first row is kept as the rounding settings, so the table needs at least one
        ' row.
        drBeltanix = ds_Table.Tables("TAM_BeltanixCUTOT").Rows(0)
    End Sub
    ''' <summary>
    ''' Replaces the minute of C_Time when it falls in a configured range. Case_ 0 uses ranges 1–4
    ''' and Case_ 1 uses ranges 5–8, and the first matching range wins. With S1=1, E1=15, T1=15, a
    ''' clock-in at 08:07 becomes 08:15. A T value of 60 rolls into the next hour.
    ''' </summary>
    Public Function ObmevikTime_MinuteS(ByVal C_Time As Date, ByVal Case_ As Integer) As Date
        Dim M As Integer = 0
        Dim Number As Integer
        ObmevikTime_MinuteS = C_Time
        'Case_=0 Time in ,case_=1 Time out
        If Val(drBeltanix("S1") & "") = 0 Then
            Exit Function
        End If
        M = C_Time.Minute
        If Case_ = 0 Then
            Number = M
            Select Case Number
                Case Val(drBeltanix("S1") & "") To Val(drBeltanix("E1") & "")
                    M = Val(drBeltanix("T1") & "")
                Case Val(drBeltanix("S2") & "") To Val(drBeltanix("E2") & "")
                    M = Val(drBeltanix("T2") & "")
                Case Val(drBeltanix("S3") & "") To Val(drBeltanix("E3") & "")
                    M = Val(drBeltanix("T3") & "")
                Case Val(drBeltanix("S4") & "") To Val(drBeltanix("E4") & "")
                    M = Val(drBeltanix("T4") & "")
                Case Else
                    ' With no matching range, the original time is returned with its seconds
                    ' intact.
                    GoTo EndM
            End Select
        End If
        If Case_ = 1 Then
            Number = M
            Select Case Number
                Case Val(drBeltanix("S5") & "") To Val(drBeltanix("E5") & "")
                    M = Val(drBeltanix("T5") & "")
                Case Val(drBeltanix("S6") & "") To Val(drBeltanix("E6") & "")
                    M = Val(drBeltanix("T6") & "")
                Case Val(drBeltanix("S7") & "") To Val(drBeltanix("E7") & "")
                    M = Val(drBeltanix("T7") & "")
                Case Val(drBeltanix("S8") & "") To Val(drBeltanix("E8") & "")
                    M = Val(drBeltanix("T8") & "")
                Case Else
                    GoTo EndM
            End Select
        End If
        ' Reached with the unchanged minute when Case_ is neither 0 nor 1, so the result is C_Time
        ' with its seconds dropped.
        ObmevikTime_MinuteS = New DateTime(C_Time.Year, C_Time.Month, C_Time.Day, C_Time.Hour, 0, 0)
        ObmevikTime_MinuteS = ObmevikTime_MinuteS.AddMinutes(M)
EndM:
    End Function
    Public Function CkLate_Shift(ByVal CaseOT As Date, ByVal L_Late As Date) As Date
        Dim Aff, Number As Integer
        CkLate_Shift = CaseOT
        If Val(drBeltanix("S1") & "") = 0 Then
            Exit Function
        End If
        ' Rounds a late arrival measured from L_Late. Whole hours are kept, and the leftover
        ' minutes are replaced through ranges 1–4. With L_Late 08:00 and CaseOT 09:20, the 80
        ' minutes leave 20. If 20 falls in a range whose T is 30, the result is 09:30.
        Aff = DateDiff(DateInterval.Minute, L_Late, CaseOT)
        ' Mod keeps the sign of the minutes. When CaseOT is before L_Late, only ranges that cover
        ' negative numbers can match.
        Number = Aff Mod 60
        Select Case Number
            Case Val(drBeltanix("S1") & "") To Val(drBeltanix("E1") & "")
                Aff = Val(drBeltanix("T1") & "")
            Case Val(drBeltanix("S2") & "") To Val(drBeltanix("E2") & "")
                Aff = Val(drBeltanix("T2") & "")
            Case Val(drBeltanix("S3") & "") To Val(drBeltanix("E3") & "")
                Aff = Val(drBeltanix("T3") & "")
            Case Val(drBeltanix("S4") & "") To Val(drBeltanix("E4") & "")
                Aff = Val(drBeltanix("T4") & "")
            Case Else
                GoTo EndM
        End Select
        CkLate_Shift = L_Late.AddMinutes((DateDiff(DateInterval.Minute, L_Late, CaseOT) \ 60) * 60 + Aff)
EndM:
    End Function
    Public Function CkEarly_Shift(ByVal CaseOT As Date, ByVal L_Early As Date) As DateTime
        Dim Aff, Number As Integer
        CkEarly_Shift = CaseOT
        If Val(drBeltanix("S1") & "") = 0 Then
            Exit Function
        End If
        ' Mirror of CkLate_Shift for leaving early, using ranges 5–8. The rounded minutes are
        ' subtracted from L_Early. With L_Early 17:00 and CaseOT 16:50, the 10 minutes left over
        ' map through the matching T, so a T of 15 gives 16:45.
        Aff = DateDiff(DateInterval.Minute, CaseOT, L_Early)
        Number = Aff Mod 60
        Select Case Number
            Case Val(drBeltanix("S5") & "") To Val(drBeltanix("E5") & "")
                Aff = Val(drBeltanix("T5") & "")
            Case Val(drBeltanix("S6") & "") To Val(drBeltanix("E6") & "")
                Aff = Val(drBeltanix("T6") & "")
            Case Val(drBeltanix("S7") & "") To Val(drBeltanix("E7") & "")
                Aff = Val(drBeltanix("T7") & "")
            Case Val(drBeltanix("S8") & "") To Val(drBeltanix("E8") & "")
                Aff = Val(drBeltanix("T8") & "")
            Case Else
                GoTo EndM
        End Select
        CkEarly_Shift = L_Early.AddMinutes(-((DateDiff(DateInterval.Minute, CaseOT, L_Early) \ 60) * 60 + Aff))
EndM:
    End Function
#End Region

End Class
