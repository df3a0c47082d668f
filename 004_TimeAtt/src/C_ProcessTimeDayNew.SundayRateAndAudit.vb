Option Compare Text
Imports System.Data.SqlTypes
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class C_ProcessTimeDayNew

#Region "Custom"

    Public Function ck_inStr(ByVal tmpData As String, ByVal dataCk As String) As Boolean
        Dim tmp_inStr As String()
        Dim I As Integer
        ck_inStr = False
        
        Try
            tmp_inStr = tmpData.Split(","c)
            For I = 0 To tmp_inStr.Length - 1
                If Trim(tmp_inStr(I) & "") = dataCk & "" Then ck_inStr = True
            Next
        Catch ex As Exception

        End Try
    End Function

    Public Sub Update_Sunday(ByVal TimeMon As Integer)
        Dim RateSunday As Integer = 0, iAdd As Double = 0, TMP_Time As Double = 0
        RateSunday = TimeMon
        Try
            ds_Table.Tables("TimeSunday").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " Select sum(tmp_8) as T From TAM_TimeDay " & _
                 " Where PersonID=" & TmpPersonID & _
                 "  and   WorkDay Between '" & ConvertDate(Process_in_Day.WorkDay.AddDays(-2).Date) & "'  and    '" & ConvertDate(Process_in_Day.WorkDay.AddDays(-1).Date) & "'       "

        da_Table.GetDataset(ds_Table, sqlStr, "TimeSunday", False)
        RateSunday += Val(ds_Table.Tables("TimeSunday").Rows(0).Item("T") & "")
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = (BaseOTperHour_Minute() / Companysetup.Dayper_Month)
        Else
            iRate = BaseOTperHour_Minute()
        End If
        iRate = iRate

        TMP_Time = Cal_RateSunday(RateSunday)
        iAdd = TMP_Time * iRate
        iAdd = Format(iAdd, CkDigi)
        cExecute = New connExecute(adoConn)
        cExecute.BeginTransaction()
        cmdsqlStr = "Update TAM_TimeDay set  " & _
                               "Special1=" & iAdd & "   ,tmp_7 =" & TMP_Time & _
                               "    Where PersonID=" & TmpPersonID & _
                               "  and   WorkDay = '" & ConvertDate(Process_in_Day.WorkDay.AddDays(-1).Date) & "' and  No_ofShift= '1'  "

        With cExecute
            .sqlStr = cmdsqlStr
            .cmdConnection()
            .Transaction()
            .ExecuteNonQuery()
            .Commit()
        End With
        cExecute = Nothing
    End Sub
    

    Public Function Cal_RateSunday(ByVal TmpTime As Integer) As Double
        Dim RateSunday As Double = 0

        Dim st As Boolean
        For Each dr In ds_ck.Tables("TAM_ConfigBonusBrilanix").Rows
            st = ((TmpTime / 60) >= dr("BFrom")) And ((TmpTime / 60) < dr("BTo"))
            If st Then RateSunday = dr("BRate") : Exit For
        Next
        Return RateSunday
    End Function
    Public Sub Cal_Audit_Report()
        If Process_in_Day.ShiftDay = "" Then
            Exit Sub
        End If
        If Process_in_Day.Time_in = Nothing Then
            Process_in_Day.SMachine(1) = Format(Shift_in_Day1.TimeIn, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(3) = ""
        Else
            Process_in_Day.SMachine(1) = Format(Process_in_Day.Time_in, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(3) = Format(Process_in_Day.Time_in, "HH:mm")
        End If
        If Process_in_Day.Time_Out = Nothing Then
            Process_in_Day.SMachine(2) = Format(Shift_in_Day1.TimeOut, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(4) = ""
        Else
            Process_in_Day.SMachine(2) = Format(Process_in_Day.Time_Out, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(4) = Format(Process_in_Day.Time_Out, "HH:mm")
        End If
        If Process_in_Day.TypeOT = "N" Then
        Else
            Process_in_Day.SMachine(1) = ""
            Process_in_Day.SMachine(3) = ""
            Process_in_Day.SMachine(2) = ""
            Process_in_Day.SMachine(4) = ""
        End If
    End Sub
#End Region
#Region "galbetor  โฮลดิ้งส์จำกัด "
    Public Sub Cal_galbetor_โฮลดิ้งส์จำกัด()
        Dim Tmptime, iSF As Integer, MyArr() As String
        Dim TmpTime_Out As DateTime

        If Process_in_Day.ShiftDay = "" Then
            Exit Sub
        End If
        iSF = 180
        If Val(drCompanySetup("SF_travel") & "") > 0 Then iSF = Val(drCompanySetup("SF_travel") & "")
        If Process_in_Day.TypeOT = "N" Then

            Process_in_Day.TimeIn_BreakOT = Process_in_Day.Time_in

           If Process_in_Day.Time_Out = Nothing Then
             Process_in_Day.TimeOut_BreakOT = Nothing
          Else


            If Shift_in_Day1.Shift_Type = True Then
                If Process_in_Day.OTH2 > iSF Then
                    Process_in_Day.OTH6 = Process_in_Day.OTH2 - iSF
                    Process_in_Day.OTH2 = iSF
                    If Process_in_Day.OTA_I2 > 0 Then
                        iSF = iSF - Process_in_Day.OTA_I2
                        If iSF < 0 Then iSF = 0
                    End If
                    TmpTime_Out = Shift_in_Day1.TimeOut.AddMinutes(iSF)
                    TmpTime_Out = TmpTime_Out.AddMinutes(rnd.Next(15))
                    Process_in_Day.TimeOut_BreakOT = TmpTime_Out
                ElseIf Process_in_Day.OTH2 = 0 Then

                    If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut.AddMinutes(15) Then
                        Process_in_Day.TimeOut_BreakOT = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))
                    Else
                        Process_in_Day.TimeOut_BreakOT = Process_in_Day.Time_Out
                    End If

                Else
                    If Process_in_Day.OTA_I2 > 0 Then
                        iSF = Process_in_Day.OTH2 - Process_in_Day.OTA_I2
                        If iSF < 0 Then iSF = 0
                    End If
                    If iSF > 0 Then
                        If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut.AddMinutes(iSF) Then
                            TmpTime_Out = Shift_in_Day1.TimeOut.AddMinutes(iSF)
                            Process_in_Day.TimeOut_BreakOT = TmpTime_Out.AddMinutes(rnd.Next(15))
                        Else

                            Process_in_Day.TimeOut_BreakOT = Process_in_Day.Time_Out
                        End If
                    Else

                        If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut.AddMinutes(15) Then
                            Process_in_Day.TimeOut_BreakOT = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))
                        Else
                            Process_in_Day.TimeOut_BreakOT = Process_in_Day.Time_Out
                        End If
                    End If

                End If

            Else
                Tmptime = 0
                MyArr = Split(Shift_in_Day1.Time_countHour, ":")
                Tmptime = Val(MyArr(0)) * 60 + Val(MyArr(1))
                MyArr = Split(Shift_in_Day1.Total_Break, ":")
                Tmptime = Tmptime + (Val(MyArr(0)) * 60 + Val(MyArr(1)))
                If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                    TmpTime_Out = Shift_in_Day1.TimeIn
                Else
                    TmpTime_Out = Process_in_Day.Time_in
                End If
                TmpTime_Out = TmpTime_Out.AddMinutes(Tmptime)

                If Process_in_Day.Time_Out >= TmpTime_Out.AddMinutes(iSF) And Process_in_Day.OTH2 >= iSF Then
                    TmpTime_Out = TmpTime_Out.AddMinutes(iSF)
                    Process_in_Day.TimeOut_BreakOT = TmpTime_Out.AddMinutes(rnd.Next(15))

                    Process_in_Day.OTH6 = Process_in_Day.OTH2 - iSF
                    Process_in_Day.OTH2 = iSF

                ElseIf Process_in_Day.Time_Out >= TmpTime_Out.AddMinutes(15) And Process_in_Day.OTH2 = 0 Then
                    Process_in_Day.TimeOut_BreakOT = TmpTime_Out.AddMinutes(rnd.Next(15))
                Else
                    Process_in_Day.TimeOut_BreakOT = Process_in_Day.Time_Out
                End If

            End If
            End If
        Else
            Process_in_Day.TimeIn_BreakOT = Nothing
            Process_in_Day.TimeOut_BreakOT = Nothing
            Process_in_Day.OTH6 = Process_in_Day.OTH2
            Process_in_Day.OTH2 = 0

        End If
    End Sub


#End Region
#Region "OT rendavan"


    Public Sub CalOT_rendavan()
        Dim TmpTime As Double, TimeOTWeek As DateTime
        If Process_in_Day.ShiftDay = "" Then
            Exit Sub
        End If
        If Process_in_Day.Time_in = Nothing Then
            Process_in_Day.SMachine(1) = Format(Shift_in_Day1.TimeIn, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(3) = ""
        Else
            If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(-30) Then
                TimeOTWeek = Shift_in_Day1.TimeIn.AddMinutes(0 - rnd.Next(30))
                Process_in_Day.SMachine(1) = Format(TimeOTWeek, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = Format(TimeOTWeek, "HH:mm")
            Else
                Process_in_Day.SMachine(1) = Format(Process_in_Day.Time_in, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(3) = Format(Process_in_Day.Time_in, "HH:mm")
            End If
        End If
        If Process_in_Day.Time_Out = Nothing Then
            Process_in_Day.SMachine(2) = Format(Shift_in_Day1.TimeOut, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(4) = ""
        Else
            Process_in_Day.SMachine(2) = Format(Process_in_Day.Time_Out, "yyyy-MM-dd HH:mm:00")
            Process_in_Day.SMachine(4) = Format(Process_in_Day.Time_Out, "HH:mm")
            If Process_in_Day.Time_Out > Shift_in_Day1.TimeOut.AddMinutes(240) Then
                TimeOTWeek = Shift_in_Day1.TimeOut.AddMinutes(240)
                TimeOTWeek = TimeOTWeek.AddMinutes(rnd.Next(15))
                If Process_in_Day.ShiftDay = "D3" Then

                    TimeOTWeek = Shift_in_Day1.TimeOut.AddMinutes(210)
                    TimeOTWeek = TimeOTWeek.AddMinutes(rnd.Next(15))
                End If
                Process_in_Day.SMachine(2) = Format(TimeOTWeek, "yyyy-MM-dd HH:mm:00")
                Process_in_Day.SMachine(4) = Format(TimeOTWeek, "HH:mm")
            Else
                If Process_in_Day.TypeOT = "N" And LoginTime.ID_Company = companyMakeTime Then
                    If Process_in_Day.OTH2 = 0 And Process_in_Day.Time_Out > Shift_in_Day1.TimeOut.AddMinutes(45) Then
                        Dim TimeOutNew As DateTime
                        TimeOTWeek = Shift_in_Day1.TimeOut.AddMinutes(30)
                        TimeOutNew = TimeOTWeek.AddMinutes(rnd.Next(10))
                        Process_in_Day.SMachine(2) = Format(TimeOutNew, "yyyy-MM-dd HH:mm:00")
                        Process_in_Day.SMachine(4) = Format(TimeOutNew, "HH:mm")
                        Process_in_Day.Time_Out = TimeOutNew

                    ElseIf Process_in_Day.OTH2 > 0 And Process_in_Day.Time_Out > Shift_in_Day1.TimeOut.AddMinutes(Process_in_Day.OTH2) Then
                        Dim TimeOutNew As DateTime
                        TimeOTWeek = Shift_in_Day1.TimeOut.AddMinutes(Process_in_Day.OTH2)
                        TimeOutNew = TimeOTWeek.AddMinutes(rnd.Next(10))
                        Process_in_Day.SMachine(2) = Format(TimeOutNew, "yyyy-MM-dd HH:mm:00")
                        Process_in_Day.SMachine(4) = Format(TimeOutNew, "HH:mm")
                        Process_in_Day.Time_Out = TimeOutNew
                    End If
                End If
            End If
            If Process_in_Day.TypeOT = "N" And LoginTime.ID_Company = companyMakeTime Then
                If Process_in_Day.CkTypeLeave_HA = False And Process_in_Day.Late_Total > 0 Then
                    Process_in_Day.Time_in = Shift_in_Day1.TimeIn.AddMinutes(-1 * rnd.Next(10))
                    Process_in_Day.SMachine(1) = Format(Process_in_Day.Time_in, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(3) = Format(Process_in_Day.Time_in, "HH:mm")
                    Process_in_Day.Late_Total = 0
                    Process_in_Day.Late_TimeIn_Cut = 0
                    Process_in_Day.C_Late = 0
                    Process_in_Day.M_Note = ""
                    Process_in_Day.M_Note2 = ""
                End If
                If Process_in_Day.CkTypeLeave_HB = False And Process_in_Day.Beforce_Total > 0 Then
                    Process_in_Day.Time_Out = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(10))
                    Process_in_Day.SMachine(2) = Format(Process_in_Day.Time_Out, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(4) = Format(Process_in_Day.Time_Out, "HH:mm")
                    Process_in_Day.Beforce_Total = 0
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.C_Beforce = 0
                    Process_in_Day.M_Note = ""
                    Process_in_Day.M_Note2 = ""
                End If
                If Process_in_Day.Time_Out > Shift_in_Day1.TimeOut.AddMinutes(15) And Process_in_Day.OTH2 = 0 Then
                    Process_in_Day.Time_Out = Shift_in_Day1.TimeOut.AddMinutes(rnd.Next(15))
                    Process_in_Day.SMachine(2) = Format(Process_in_Day.Time_Out, "yyyy-MM-dd HH:mm:00")
                    Process_in_Day.SMachine(4) = Format(Process_in_Day.Time_Out, "HH:mm")
                    Process_in_Day.Beforce_Total = 0
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.C_Beforce = 0
                    Process_in_Day.M_Note = ""
                    Process_in_Day.M_Note2 = ""
                End If
            End If
        End If
        Ck_TimeBreakนำเชา()

        If drEmp("TypeProcessSalary") = "M" Then
            TmpTime = (BaseOTperHour_Minute() / Companysetup.Dayper_Month)
        Else
            TmpTime = BaseOTperHour_Minute()
        End If
        TmpTime = TmpTime / Companysetup.HP_PersonID
        If Process_in_Day.TypeOT = "N" Then
            Process_in_Day.Special1 = Process_in_Day.OTH1 * TmpTime * Val(LoginTime.OT1)

            If Process_in_Day.OTH2 > 120 Then
                Process_in_Day.tmp_1 = 120
                Process_in_Day.tmp_2 = Process_in_Day.OTH2 - 120
                If Process_in_Day.tmp_2 > 120 Then
                    Process_in_Day.tmp_3 = Process_in_Day.tmp_2 - 120
                    Process_in_Day.tmp_2 = 120
                    Process_in_Day.Day_Special = Process_in_Day.tmp_3 * TmpTime * Val(LoginTime.OT2)
                End If
                Process_in_Day.Special1 += (Process_in_Day.tmp_2 * TmpTime * Val(LoginTime.OT2))
            Else
                Process_in_Day.tmp_1 = Process_in_Day.OTH2
            End If
            Process_in_Day.Special1 = Format(Process_in_Day.Special1, CkDigi)
            Process_in_Day.Day_Special += (Process_in_Day.OTH3 * TmpTime * Val(LoginTime.OT3))
            Process_in_Day.Day_Special += (Process_in_Day.OTH4 * TmpTime * Val(LoginTime.OT4))
            Process_in_Day.Day_Special += (Process_in_Day.OTH5 * TmpTime * Val(LoginTime.OT5))
            Process_in_Day.Day_Special = Format(Process_in_Day.Day_Special, CkDigi)
        Else
            Process_in_Day.Day_Special = Process_in_Day.OTH1 * TmpTime * Val(LoginTime.OT1)

            Process_in_Day.Day_Special += (Process_in_Day.OTH2 * TmpTime * Val(LoginTime.OT2))

            Process_in_Day.Day_Special += (Process_in_Day.OTH3 * TmpTime * Val(LoginTime.OT3))
            Process_in_Day.Day_Special += (Process_in_Day.OTH4 * TmpTime * Val(LoginTime.OT4))
            Process_in_Day.Day_Special += (Process_in_Day.OTH5 * TmpTime * Val(LoginTime.OT5))
            Process_in_Day.Day_Special = Format(Process_in_Day.Day_Special, CkDigi)

        End If

    End Sub

#End Region

End Class
