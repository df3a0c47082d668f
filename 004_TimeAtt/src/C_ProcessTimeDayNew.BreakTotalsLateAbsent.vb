Option Compare Text

Imports System.Threading
Imports TimeAtt.clsClass


Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class C_ProcessTimeDayNew

    Private Sub CK_TotalBrea_PI()
        Dim str2 As String
        Dim strDay As String = ""
        Dim str_note As String
        Dim TS_Break As New TimeSpan

        Dim T_maxOT As Integer
        Dim T2_NoteE As String


        If Process_in_Day.Time_in = #12:00:00 AM# And Process_in_Day.Time_Out = #12:00:00 AM# Then Exit Sub
        If Process_in_Day.Time_in = #12:00:00 AM# Or Process_in_Day.Time_Out = #12:00:00 AM# Then Exit Sub


        If Process_in_Day.CkTimeIn = False Or Process_in_Day.CkTimeOut = False Then Exit Sub
        If Process_in_Day.CkTypeLeave_Full = True Or Process_in_Day.CkTypeLeave_HA = True Or Process_in_Day.CkTypeLeave_HB = True Then Exit Sub

        If Shift_in_Day1.Total_BreakMinute = 0 Then
            Process_in_Day.M_NoteE = ""
        Else
            If Process_in_Day.TimebreakS = #12:00:00 AM# And Process_in_Day.TimebreakE = #12:00:00 AM# Then
                'ไม่ได้ การเข้า ออกปกหา ให้ สุ่ม สร้างเวลา เข้า 

                Process_in_Day.TimebreakS = Shift_in_Day1.TimebreakS.AddMinutes(rnd.Next(30))
                Process_in_Day.TimebreakE = Process_in_Day.TimebreakS.AddMinutes(rnd.Next(29) + 30)

                Process_in_Day.tmp_2 = Val(Companysetup.SelvilinT2_S & "")
                Process_in_Day.M_Note &= " [ไม่มีพัก] "
                Process_in_Day.M_Note2 &= " [No break] "
                Process_in_Day.M_NoteE = "1,0, , , ไม่มีเวลาเข้า-ออกพัก"
            Else
                str_note = ""
                T2_NoteE = ""
                Dim Chkhavedata As Integer
                If Process_in_Day.Time_in = #12:00:00 AM# Or Process_in_Day.Time_Out = #12:00:00 AM# Then
                    Chkhavedata = 0
                Else
                    Chkhavedata = 1
                End If
                If Chkhavedata Then
                    str2 = " and ID_SInOut  >0  "
                    sqlStr = " DateInOut >= '" & M_Num.ConvertDateTimeF(Process_in_Day.Time_in) & "' " & "and    DateInOut <= '" & M_Num.ConvertDateTimeF(Process_in_Day.Time_Out) & "' " & str2 & "  "
                    draTime = ds_ck.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
                    strDay = ""
                    If draTime.Length > 0 Then '' รายการ ID  มี ไม่  มี แสดงว่าทำงานที่นึง
                        For Each dr In draTime
                            Try
                                strDay &= CDate(dr("DateInOuT")).ToString("HH:mm") & " "
                            Catch ex As Exception
                            End Try
                        Next
                    End If

                    Dim T1 As Integer = 0
                    If Process_in_Day.TimebreakS = #12:00:00 AM# Or Process_in_Day.TimebreakE = #12:00:00 AM# Then
                        strDay = GetAbNormal()

                        Process_in_Day.M_NoteE = "1,0,"
                        T1 = 1
                        Process_in_Day.tmp_2 = Val(Companysetup.SelvilinT2_S & "")
                        str_note = " [พัก 1 เวลา] "
                        T2_NoteE = " [Break 1] "
                        Process_in_Day.M_Note &= str_note
                        Process_in_Day.M_Note2 &= T2_NoteE
                        If Process_in_Day.TimebreakS = #12:00:00 AM# Then
                            Process_in_Day.TimebreakS = Process_in_Day.TimebreakE.AddMinutes(-(rnd.Next(29) + 30))
                        Else
                            Process_in_Day.TimebreakE = Process_in_Day.TimebreakS.AddMinutes(rnd.Next(29) + 30)
                        End If

                    Else
                        'เข้า2เวลา   เท่า หรือ มากกว่า  แสดงว่าทำงาน ที่นึง   หรือ ไม่ได้ระบุช่วงเวลา
                        If draTime.Length > 4 Then
                            Process_in_Day.M_NoteE = "1,0,"
                            T1 = 1

                        Else
                            Process_in_Day.M_NoteE = "0,0,"
                            T1 = 0
                        End If

                    End If

                    If Process_in_Day.TimebreakS <> #12:00:00 AM# Then
                        TS_Break = Process_in_Day.TimebreakE.Subtract(Process_in_Day.TimebreakS)


                        T_maxOT = TS_Break.TotalMinutes
                        If T_maxOT > Shift_in_Day1.Total_BreakMinute Then
                            If T1 = 0 Then
                                T1 = 2
                                Process_in_Day.M_NoteE = "2," & (T_maxOT - Shift_in_Day1.Total_BreakMinute).ToString("0") & ","
                            ElseIf T1 = 1 Then
                                T1 = 3
                                Process_in_Day.M_NoteE = "3," & (T_maxOT - Shift_in_Day1.Total_BreakMinute).ToString("0") & ","
                            End If
                            Process_in_Day.LateBreak_Total = (T_maxOT - Shift_in_Day1.Total_BreakMinute).ToString("0")

                            str_note = " [พักเกินที่กำหนด] "
                            T2_NoteE = " [Break over breaktime] "
                            Process_in_Day.M_Note &= str_note
                            Process_in_Day.M_Note2 &= T2_NoteE
                        Else
                            If T_maxOT > 0 And T_maxOT < 30 Then
                                Process_in_Day.tmp_2 = Val(Companysetup.SelvilinT2_S & "")
                                str_note = " [พักน้อยกว่า 30 นาที ] "
                                T2_NoteE = " [Break < 30 min] "
                                Process_in_Day.M_Note &= str_note
                                Process_in_Day.M_Note2 &= T2_NoteE
                                Process_in_Day.M_NoteE = "1,0,"

                            End If
                            Process_in_Day.LateBreak_Total = 0
                        End If

                    End If
                End If
                TS_Break = Process_in_Day.TimebreakE.Subtract(Process_in_Day.TimebreakS)
                Dim TBreaK As String = TS_Break.Hours.ToString("00") & ":" & TS_Break.Minutes.ToString("00")
                Try
                    With Process_in_Day
                        .M_NoteE = .M_NoteE & Shift_in_Day1.Total_Break & "," & TBreaK & "," & strDay & str_note
                    End With
                Catch ex As Exception

                End Try

            End If

        End If

    End Sub

    Sub Case_Modif_C_DorbeLio()
        Dim Sum_OTH As Double

        Select Case LoginTime.C_HR_Openspace.C_DorbeLioCaseProcess
            Case 6  ' Custom1
                If Process_in_Day.Time_in <> #12:00:00 AM# Or Process_in_Day.Time_Out <> #12:00:00 AM# Then
                    If Process_in_Day.Type_Emp = "M" Then
                        Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftM
                    Else
                        Process_in_Day.Day_Wages = Shift_in_Day1.N_ShiftD
                    End If
                    Sum_OTH = 0
                    If Process_in_Day.TypeOT = "N" Then '' นอกเวลา
                        Sum_OTH = (Companysetup.HP_PersonID - (Process_in_Day.C_Dec + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI))
                        If Sum_OTH < Companysetup.HP_PersonID Then
                            If Sum_OTH < Companysetup.HP_PersonID / 2 Then
                                Process_in_Day.Day_Wages = 0
                            Else
                                Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                            End If
                        End If
                    Else '' ในเวลา
                        Sum_OTH = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5
                        If Sum_OTH < Companysetup.HP_PersonID Then
                            If Sum_OTH < Companysetup.HP_PersonID / 2 Then
                                Process_in_Day.Day_Wages = 0
                            Else
                                Process_in_Day.Day_Wages = Process_in_Day.Day_Wages / 2
                            End If
                        End If
                    End If


                    Process_in_Day.Day_Wages = Format(Process_in_Day.Day_Wages, CkDigi)

                Else
                    Process_in_Day.Day_Wages = 0
                End If
                ''   หลังมาจากการ ลา ป่วย  ให้ ฟิตค่าแรง ที่นี้เลย
                If Process_in_Day.LeaveI(1) + Process_in_Day.LeaveD(1) <> 0 Then
                    If Process_in_Day.Doc_Sick Then
                        Process_in_Day.tmp_1 = 1
                        Process_in_Day.Doc_Sick = False
                    End If
                End If

            Case Else

        End Select
    End Sub
    Sub calLate_Absent()
        ''ถ้า มา ครบ ให้ สาย ออก ก่อน เป็น ศูนย์ เสมอ
        If Process_in_Day.C_Dec = Companysetup.HP_PersonID Then  '' มา ครบ 1 คน
            If (Process_in_Day.Late_Total > 0 Or Process_in_Day.Beforce_Total > 0) Then
                '' ถ้า มา สาย หรือ ออก ก่อน ให้ เป็น ศูนย์
                Process_in_Day.Late_Total = 0
                Process_in_Day.Late_TimeIn_Cut = 0
                Process_in_Day.C_Late = 0
                Process_in_Day.Beforce_Total = 0
                Process_in_Day.Beforce_TimeOut_Cut = 0
                Process_in_Day.C_Beforce = 0
            End If
        End If
    End Sub

    Public Sub CalOT_pelritro()
        If Process_in_Day.ShiftDay = "" Then Exit Sub
        Dim TimeIn_rnd As DateTime
        If Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.Time_in = #12:00:00 AM# Then

                Process_in_Day.SMachine(1) = Format(Shift_in_Day1.TimeIn, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = ""

            ElseIf Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(-60) Then
                TimeIn_rnd = Shift_in_Day1.TimeIn.AddMinutes(-(rnd.Next(30)))
                Process_in_Day.SMachine(1) = Format(TimeIn_rnd, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = Format(TimeIn_rnd, "HH:mm")

            Else
                Process_in_Day.SMachine(1) = Format(Process_in_Day.Time_in, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = Format(Process_in_Day.Time_in, "HH:mm")

            End If
            If Process_in_Day.Time_Out = #12:00:00 AM# Then
                Process_in_Day.SMachine(2) = Format(Shift_in_Day1.TimeOut, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(4) = ""

            Else
                Process_in_Day.SMachine(2) = Format(Process_in_Day.Time_Out, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(4) = Format(Process_in_Day.Time_Out, "HH:mm")

                Dim OT_TwoH As Integer
                Dim TimeOut_rnd, TimeOut_rnd1 As DateTime

                OT_TwoH = 180
                If Process_in_Day.OTH2 >= OT_TwoH Then
                    Process_in_Day.Unfinish_Work = Format(Shift_in_Day1.TimeOut.AddMinutes(OT_TwoH), "HH:mm")
                    TimeOut_rnd1 = Shift_in_Day1.TimeOut.AddMinutes(OT_TwoH)
                    TimeOut_rnd = TimeOut_rnd1.AddMinutes(rnd.Next(15))
                    Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")
                    If Process_in_Day.OTH2 > OT_TwoH Then
                        Process_in_Day.tmp_2 = Process_in_Day.OTH2 - OT_TwoH

                    ElseIf Process_in_Day.OTH2 = 0 Then
                        TimeOut_rnd = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))
                        Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                        Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")
                    Else
                    End If
                Else
                    'Case 0 - 179.99 min.      
                    If Process_in_Day.OTH2 = 0 Then
                        TimeOut_rnd = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))

                    Else
                        TimeOut_rnd = Shift_in_Day1.TimeOut.AddMinutes(Process_in_Day.OTH2)
                        Process_in_Day.Unfinish_Work = Format(Shift_in_Day1.TimeOut.AddMinutes(OT_TwoH), "HH:mm")

                        Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                        Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")

                    End If
                    Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")
                End If
            End If


        Else
            Process_in_Day.tmp_1 = Process_in_Day.OTH1
            Process_in_Day.tmp_2 = Process_in_Day.OTH2
            Process_in_Day.tmp_3 = Process_in_Day.OTH3
            Process_in_Day.tmp_4 = Process_in_Day.OTH4
            Process_in_Day.tmp_5 = Process_in_Day.OTH5
        End If

    End Sub
    Sub CalOT_alritia()
        If Process_in_Day.ShiftDay = "" Then Exit Sub
        Dim TimeIn_rnd As DateTime
        If Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.Time_in = #12:00:00 AM# Then

                Process_in_Day.SMachine(1) = Format(Shift_in_Day1.TimeIn, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = ""

            ElseIf Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(-60) Then
                TimeIn_rnd = Shift_in_Day1.TimeIn.AddMinutes(-(rnd.Next(30)))
                Process_in_Day.SMachine(1) = Format(TimeIn_rnd, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = Format(TimeIn_rnd, "HH:mm")

            Else
                Process_in_Day.SMachine(1) = Format(Process_in_Day.Time_in, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = Format(Process_in_Day.Time_in, "HH:mm")

            End If
            If Process_in_Day.Time_Out = #12:00:00 AM# Then
                Process_in_Day.SMachine(2) = Format(Shift_in_Day1.TimeOut, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(4) = ""

            Else
                Process_in_Day.SMachine(2) = Format(Process_in_Day.Time_Out, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(4) = Format(Process_in_Day.Time_Out, "HH:mm")

                Dim OT_TwoH As Integer
                Dim TimeOut_rnd, TimeOut_rnd1 As DateTime

                OT_TwoH = 120
                If Process_in_Day.OTH2 >= OT_TwoH Then
                    Process_in_Day.Unfinish_Work = Format(Shift_in_Day1.TimeOut.AddMinutes(OT_TwoH), "HH:mm")
                    TimeOut_rnd1 = Shift_in_Day1.TimeOut.AddMinutes(OT_TwoH)
                    TimeOut_rnd = TimeOut_rnd1.AddMinutes(rnd.Next(15))
                    Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")
                    If Process_in_Day.OTH2 > OT_TwoH Then
                        Process_in_Day.tmp_2 = Process_in_Day.OTH2 - 120

                    ElseIf Process_in_Day.OTH2 = 0 Then
                        TimeOut_rnd = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))
                        Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                        Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")
                    Else
                    End If
                Else
                    If Process_in_Day.OTH2 = 0 Then
                        TimeOut_rnd = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))

                    Else
                        TimeOut_rnd = Shift_in_Day1.TimeOut.AddMinutes(Process_in_Day.OTH2)
                        Process_in_Day.Unfinish_Work = Format(Shift_in_Day1.TimeOut.AddMinutes(OT_TwoH), "HH:mm")

                        Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                        Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")

                    End If
                    Process_in_Day.SMachine(2) = Format(TimeOut_rnd, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(4) = Format(TimeOut_rnd, "HH:mm")
                End If
            End If


        Else
            Process_in_Day.tmp_1 = Process_in_Day.OTH1
            Process_in_Day.tmp_2 = Process_in_Day.OTH2
            Process_in_Day.tmp_3 = Process_in_Day.OTH3
            Process_in_Day.tmp_4 = Process_in_Day.OTH4
            Process_in_Day.tmp_5 = Process_in_Day.OTH5
        End If

    End Sub

End Class
