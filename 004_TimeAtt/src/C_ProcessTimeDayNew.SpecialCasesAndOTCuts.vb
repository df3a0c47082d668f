' Applies per-day overrides and adjustments to the shared Process_in_Day record for the current
' person and shift. These come from manually edited rows, company settings and date tables, and
' they adjust overtime buckets, late and early-leave values, special allowances and notes. Every
' routine reads and writes Process_in_Day fields and uses class state such as ds_Table,
' Shift_in_Day1, drCutTime, drCompanySetup and LoginTime.TypeProcess, and that process type
' selects site-specific branches. CalZendelormefile reads the late cut, early cut and leave totals
' set elsewhere and removes them from OTH6 down to OTH1, so those values should be final before it
' runs. Errors in most lookups are swallowed by empty Catch blocks, which leaves the fields as
' they were.
Option Compare Text
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Replaces the day's computed values with a manually edited row when one matches this shift
    ''' order, work day and TmpPersonID, and sets Ck_EditRecord to say whether such a row was found.
    ''' </summary>
    Sub TAP_TmpSpecial()
        ' For this process type and employee type "M", the computed OTH1..OTH6 are kept in
        ' OTP1..OTP6 before the edited row may overwrite them, so both versions survive.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan And Process_in_Day.Type_Emp = "M" Then
            Process_in_Day.OTP1 = Process_in_Day.OTH1
            Process_in_Day.OTP2 = Process_in_Day.OTH2
            Process_in_Day.OTP3 = Process_in_Day.OTH3
            Process_in_Day.OTP4 = Process_in_Day.OTH4
            Process_in_Day.OTP5 = Process_in_Day.OTH5
            Process_in_Day.OTP6 = Process_in_Day.OTH6
        End If
        ' The Clear sits in a Try so a missing table is ignored; clearing stops a row left from an
        ' earlier person or day from being read at Rows(0).
        Try
            ds_Table.Tables("TAP_TmpSpecial").Clear()
        Catch ex As Exception

        End Try
        ' The work day is formatted as MM/dd/yyyy between # marks, which is the date literal form
        ' DataTable.Select filters accept.
        Dim dra() As DataRow = ds_Table.Tables("TAP_TmpSpecial_Person").Select("CK_ShiftOrder2='" & Process_in_Day.OrderShift_in_day & "'   and  Date_OTSpecial =#" & Process_in_Day.WorkDay.ToString("MM/dd/yyyy", CIEn) & "# and PersonID = " & TmpPersonID)
        If dra.Length > 0 Then
            For Each dg As DataRow In dra
                ds_Table.Tables("TAP_TmpSpecial").ImportRow(dg)
            Next
        End If
        ' When several rows match, only the first imported row is used.
        If ds_Table.Tables("TAP_TmpSpecial").Rows.Count > 0 Then
            Process_in_Day.Ck_EditRecord = True

            dr = ds_Table.Tables("TAP_TmpSpecial").Rows(0)
            ' A value of zero or more overwrites the computed one and a negative value keeps it; a
            ' blank or DBNull cell becomes "", and Val("") is 0, so an empty cell overwrites with
            ' 0.
            If Val(dr("OT1") & "") >= 0 Then
                Process_in_Day.OTH1 = Val(dr("OT1") & "")
            End If
            If Val(dr("OT2") & "") >= 0 Then
                Process_in_Day.OTH2 = Val(dr("OT2") & "")
            End If
            If Val(dr("OT3") & "") >= 0 Then
                Process_in_Day.OTH3 = Val(dr("OT3") & "")
            End If
            If Val(dr("OT4") & "") >= 0 Then
                Process_in_Day.OTH4 = Val(dr("OT4") & "")
            End If
            If Val(dr("OT5") & "") >= 0 Then
                Process_in_Day.OTH5 = Val(dr("OT5") & "")
            End If
            If Val(dr("OT6") & "") >= 0 Then
                Process_in_Day.OTH6 = Val(dr("OT6") & "")
            End If
            ' For P164 only the OT hours are taken from the edited row; all later fields keep
            ' their computed values.
            If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                Exit Sub
            End If
            If LoginTime.TypeProcess = 245 Then
                Ark_OT2 = 0
            End If
            If Val(dr("Special1") & "") >= 0 Then
                Process_in_Day.Special1 = Val(dr("Special1") & "")
            End If
            If Val(dr("Special2") & "") >= 0 Then
                Process_in_Day.Special2 = Val(dr("Special2") & "")
            End If
            If Val(dr("Special3") & "") >= 0 Then
                Process_in_Day.Special3 = Val(dr("Special3") & "")
            End If
            If Val(dr("Special4") & "") >= 0 Then
                Process_in_Day.Special4 = Val(dr("Special4") & "")
            End If
            If Val(dr("Day_Wages") & "") >= 0 Then
                Process_in_Day.Day_Wages = Val(dr("Day_Wages") & "")
            End If
            If Val(dr("Day_WagesOT") & "") >= 0 Then
                Process_in_Day.Day_WagesOT = Val(dr("Day_WagesOT") & "")
            End If
            If Val(dr("Day_Wages_OverOT") & "") >= 0 Then
                Process_in_Day.Day_Wages_OverOT = Val(dr("Day_Wages_OverOT") & "")
            End If

            If Val(dr("Day_Food") & "") >= 0 Then
                Process_in_Day.Day_Food = Val(dr("Day_Food") & "")
            End If
            If Val(dr("Day_FoodOT") & "") >= 0 Then
                Process_in_Day.Day_FoodOT = Val(dr("Day_FoodOT") & "")
            End If
            If Val(dr("Day_Food_OverOT") & "") >= 0 Then
                Process_in_Day.Day_Food_OverOT = Val(dr("Day_Food_OverOT") & "")
            End If
            If Val(dr("Day_Special") & "") >= 0 Then
                Process_in_Day.Day_Special = Val(dr("Day_Special") & "")
            End If
            ' Late time is applied only when above zero; zero, blank or negative clears the late
            ' total, the cut and the late count.
            If Val(dr("Late_TimeIn") & "") > 0 Then
                Process_in_Day.Late_Total = Val(dr("Late_TimeIn") & "")
                ' With ck_CutLateD only the minutes past whole hours go through Cut_Late: 135
                ' gives 135 - 15 + Cut_Late(15) = 120 + Cut_Late(15); without it the whole 135
                ' goes to Cut_Late.
                If drCutTime("ck_CutLateD") Then
                    Process_in_Day.Late_TimeIn_Cut = Val(dr("Late_TimeIn") & "") - Val(dr("Late_TimeIn") & "") Mod 60 + Cut_Late(Val(dr("Late_TimeIn") & "") Mod 60)
                Else
                    Process_in_Day.Late_TimeIn_Cut = Cut_Late(Val(dr("Late_TimeIn") & ""))
                End If
                Process_in_Day.C_Late = 1
                ' For type 105 with ckMoveLate above zero, the cut is zeroed while Late_Total and
                ' C_Late stay set. Exit Sub then skips everything below, including early leave,
                ' notes and break values.
                If LoginTime.TypeProcess = 105 Then
                    If Shift_in_Day1.ckMoveLate > 0 Then
                        Process_in_Day.Late_TimeIn_Cut = 0
                        Exit Sub
                    End If
                End If
            Else
                Process_in_Day.Late_Total = 0
                Process_in_Day.Late_TimeIn_Cut = 0
                Process_in_Day.C_Late = 0
            End If
            ' Early leave follows the same rule as late, using ck_CutBeforceD and Cut_Beforce.
            If Val(dr("Beforce_TimeOut") & "") > 0 Then
                Process_in_Day.Beforce_Total = Val(dr("Beforce_TimeOut") & "")
                If drCutTime("ck_CutBeforceD") Then
                    Process_in_Day.Beforce_TimeOut_Cut = Val(dr("Beforce_TimeOut") & "") - Val(dr("Beforce_TimeOut") & "") Mod 60 + Cut_Beforce(Val(dr("Beforce_TimeOut") & "") Mod 60)
                Else
                    Process_in_Day.Beforce_TimeOut_Cut = Cut_Beforce(Val(dr("Beforce_TimeOut") & ""))
                End If
                Process_in_Day.C_Beforce = 1
            Else
                Process_in_Day.Beforce_Total = 0
                Process_in_Day.Beforce_TimeOut_Cut = 0
                Process_in_Day.C_Beforce = 0
            End If
            If Val(dr("OTH6B") & "") >= 0 Then
                Process_in_Day.OTH6B = Val(dr("OTH6B") & "")
            End If
            If Val(dr("OTHB") & "") >= 0 Then
                Process_in_Day.OT_HB = Val(dr("OTHB") & "")
            End If
            ' Both note fields take the same Meno_ text; the P126 branch cleans M_Note with TMsg
            ' texts and M_Note2 with TMsgE texts.
            Process_in_Day.M_Note = dr("Meno_") & ""
            Process_in_Day.M_Note2 = dr("Meno_") & ""
            ' Break late and early totals are overwritten only when above zero; for case 108 just
            ' below, they are always taken, so 0 or blank clears them.
            If Val(dr("Late_TimeIn_Break") & "") > 0 Then
                Process_in_Day.LateBreak_Total = Val(dr("Late_TimeIn_Break") & "")
            End If
            If Val(dr("Beforce_TimeOut_Break") & "") > 0 Then
                Process_in_Day.BeforceBreak_Total = Val(dr("Beforce_TimeOut_Break") & "")
            End If
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 108 Then
                Process_in_Day.LateBreak_Total = Val(dr("Late_TimeIn_Break") & "")
                Process_in_Day.BeforceBreak_Total = Val(dr("Beforce_TimeOut_Break") & "")
            End If
            ' For P126 a WorkHour of "H:MM" becomes C_inc in minutes, for example "7:30" gives
            ' 7*60+30 = 450. It also clears early-leave and missing-scan state and removes those
            ' two messages from the notes. A value without ":" makes aTimeT(1) throw before any
            ' field is assigned, so the Catch leaves them unchanged.
            If LoginTime.TypeProcess = EmName_VB.P126_IXLEDOR Then
                Try
                    If dr("WorkHour") & "" <> "" Then
                        Dim aTimeT() As String
                        aTimeT = Split(dr("WorkHour"), ":")
                        Process_in_Day.C_inc = Val(aTimeT(0)) * 60 + Val(aTimeT(1))
                        Process_in_Day.C_incS = dr("WorkHour") & ""
                        Process_in_Day.C_Dec = 0
                        Process_in_Day.C_DecS = ""
                        Process_in_Day.Beforce_Total = 0
                        Process_in_Day.Beforce_TimeOut_Cut = 0
                        Process_in_Day.C_Beforce = 0
                        Process_in_Day.CkNO_TimeIn = False
                        Process_in_Day.CkNO_TimeOut = False
                        Process_in_Day.M_Note = Process_in_Day.M_Note.Replace(TMsg.ครึ่งหลังไม่ได้รูดบัตร, "")
                        Process_in_Day.M_Note = Process_in_Day.M_Note.Replace(TMsg.ออกก่อน, "")

                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace(TMsgE.ครึ่งหลังไม่ได้รูดบัตร, "")
                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace(TMsgE.ออกก่อน, "")
                    End If
                Catch ex As Exception
                End Try
            End If
        Else
            ' No edited row, so later steps see the day as not manually edited.
            Process_in_Day.Ck_EditRecord = False
        End If
    End Sub
    ''' <summary>
    ''' Returns False when the late cut, early cut and both leave totals together exceed OTH1..OTH6;
    ''' HP_PersonID is added to both sides of the comparison, so it cancels out. The result is
    ''' decided before the buckets change, and the deductions are then taken from the highest OT
    ''' bucket down.
    ''' </summary>
    Function CalZendelormefile() As Boolean
        Dim SumValNormal As Double
        SumValNormal = Companysetup.HP_PersonID + Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
        SumValNormal = SumValNormal - Process_in_Day.Late_TimeIn_Cut - Process_in_Day.Beforce_TimeOut_Cut - Process_in_Day.TLeaveD - Process_in_Day.TLeaveI
        CalZendelormefile = True
        If SumValNormal < Companysetup.HP_PersonID Then
            CalZendelormefile = False
        End If
        ' Example: deductions 90, OTH6 0, OTH5 60, OTH4 120. OTH6 stays 0 with 90 left, OTH5 is
        ' emptied leaving 30, and OTH4 becomes 90. A bucket equal to the remainder goes through
        ' the Else branch, is zeroed and leaves 0. Whatever remains after OTH1 is dropped.
        SumValNormal = Process_in_Day.Late_TimeIn_Cut + Process_in_Day.Beforce_TimeOut_Cut + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI
        If SumValNormal > 0 Then
            If Process_in_Day.OTH6 > 0 And SumValNormal < Process_in_Day.OTH6 Then
                Process_in_Day.OTH6 = Process_in_Day.OTH6 - SumValNormal
                SumValNormal = 0
            Else
                SumValNormal = SumValNormal - Process_in_Day.OTH6
                Process_in_Day.OTH6 = 0
                If Process_in_Day.OTH5 > 0 And SumValNormal < Process_in_Day.OTH5 Then
                    Process_in_Day.OTH5 = Process_in_Day.OTH5 - SumValNormal
                    SumValNormal = 0
                Else
                    SumValNormal = SumValNormal - Process_in_Day.OTH5
                    Process_in_Day.OTH5 = 0
                    If Process_in_Day.OTH4 > 0 And SumValNormal < Process_in_Day.OTH4 Then
                        Process_in_Day.OTH4 = Process_in_Day.OTH4 - SumValNormal
                        SumValNormal = 0
                    Else
                        SumValNormal = SumValNormal - Process_in_Day.OTH4
                        Process_in_Day.OTH4 = 0
                        If Process_in_Day.OTH3 > 0 And SumValNormal < Process_in_Day.OTH3 Then
                            Process_in_Day.OTH3 = Process_in_Day.OTH3 - SumValNormal
                            SumValNormal = 0
                        Else
                            SumValNormal = SumValNormal - Process_in_Day.OTH3
                            Process_in_Day.OTH3 = 0
                            If Process_in_Day.OTH2 > 0 And SumValNormal < Process_in_Day.OTH2 Then
                                Process_in_Day.OTH2 = Process_in_Day.OTH2 - SumValNormal
                                SumValNormal = 0
                            Else
                                SumValNormal = SumValNormal - Process_in_Day.OTH2
                                Process_in_Day.OTH2 = 0
                                If Process_in_Day.OTH1 > 0 And SumValNormal < Process_in_Day.OTH1 Then
                                    Process_in_Day.OTH1 = Process_in_Day.OTH1 - SumValNormal
                                    SumValNormal = 0
                                Else
                                    Process_in_Day.OTH1 = 0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Clears the late total and late count when TAP_ObmevikLate has a row for the work day whose
    ''' Shift equals SMachine(1). Only the first matching row is compared, and Late_TimeIn_Cut is
    ''' left as it is. Here dra is the class-level array, not the local from TAP_TmpSpecial.
    ''' </summary>
    Sub Del_Late()
        If Process_in_Day.Late_Total > 0 Then
            dra = ds_Table.Tables("TAP_ObmevikLate").Select("Date_Obmevik= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "'")
            If dra.Length = 0 Then
                Exit Sub
            End If
            If Process_in_Day.SMachine(1) = Trim(dra(0)("Shift") & "") Then
                Process_in_Day.Late_Total = 0
                Process_in_Day.C_Late = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' On a date listed in TAP_NOpaySP for the login company, one special allowance is zeroed: SP 1
    ''' zeroes Special2, 2 zeroes Special3 and 3 zeroes Special4. Any other value, or no row,
    ''' changes nothing.
    ''' </summary>
    Sub CutSUISUZU()
        Try
            ds_Table.Tables("TAP_NOpaySP").Clear()
        Catch ex As Exception
        End Try
        Try
            ' The table is reloaded for each day after the Clear above; a failed query or a
            ' missing column falls into the empty Catch and keeps the specials.
            sqlStr = "Select TAP_NOpaySP.* From TAP_NOpaySP  Where  Date_='" & M_Num.ConvertDate(Process_in_Day.WorkDay.Date) & "'  " & " and TAP_NOpaySP.IDCompany_=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_NOpaySP", False)
            If ds_Table.Tables("TAP_NOpaySP").Rows.Count > 0 Then
                If Val(ds_Table.Tables("TAP_NOpaySP").Rows(0)("SP") & "") = 1 Then
                    Process_in_Day.Special2 = 0
                End If
                If Val(ds_Table.Tables("TAP_NOpaySP").Rows(0)("SP") & "") = 2 Then
                    Process_in_Day.Special3 = 0
                End If
                If Val(ds_Table.Tables("TAP_NOpaySP").Rows(0)("SP") & "") = 3 Then
                    Process_in_Day.Special4 = 0
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On "HD" days, adds the company setting Sp1_ALNONO to Special2 once total OT reaches
    ''' SpPRIROVEXOverOT1. A blank threshold reads as 0, so every HD day qualifies; errors from
    ''' missing columns are swallowed.
    ''' </summary>
    Sub CarALNONO()
        Try
            If Process_in_Day.TypeOT = "HD" Then
                If (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6) >= Val(drCompanySetup("SpPRIROVEXOverOT1") & "") Then
                    Process_in_Day.Special2 = Process_in_Day.Special2 + Val(drCompanySetup("Sp1_ALNONO") & "")
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Deducts 60 once the input reaches 480 and another 60 when the part beyond 480 reaches 360.
    ''' The same 360 test applies to inputs under 480. Traces: 300 gives 300, 400 gives 340, 480
    ''' gives 420, 600 gives 420 + 120 = 540, 900 gives 420 + (420 - 60) = 780.
    ''' </summary>
    Function CallOTIxvetra(ByVal OT_Cro As Integer) As Integer
        Dim i(2) As Integer
        i(1) = 0
        i(2) = 0
        If OT_Cro >= 480 Then
            i(1) = 480
            i(2) = OT_Cro - i(1)
            i(1) = i(1) - 60
        Else
            i(2) = OT_Cro
        End If
        If i(2) >= 360 Then
            CallOTIxvetra = i(2) - 60
        Else
            CallOTIxvetra = i(2)
        End If

        CallOTIxvetra = CallOTIxvetra + i(1)
    End Function

    ''' <summary>
    ''' Recalculates late and early leave against the break for a half-day leave: the HA flag
    ''' measures time in from break end and the HB flag measures time out to break start. With both
    ''' flags set, nothing changes.
    ''' </summary>
    Sub Cal_Late_beforceBreak12()
        If Process_in_Day.CkTypeLeave_HA And Process_in_Day.CkTypeLeave_HB Then
            Exit Sub
        End If
        If Process_in_Day.CkTypeLeave_HA Then

            ' #12:00:00 AM# is the empty Date value, treated as no scan; Late_Total is then not
            ' recomputed, but CutLate_ still runs on its existing value.
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                ' Example: break end 13:00 and time in 13:20 give a Late_Total of 20 minutes.
                If Process_in_Day.Time_in > Shift_in_Day1.TimebreakE Then
                    Process_in_Day.Late_Total = DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Process_in_Day.Time_in)
                    ' For type 239 on "N" days, the late minutes are also taken from OTH2, floored
                    ' at zero: OTH2 15 with late 20 gives 0.
                    If LoginTime.TypeProcess = 239 Then
                        If Process_in_Day.TypeOT = "N" Then
                            If Process_in_Day.OTH2 > 0 And Process_in_Day.Late_Total > 0 Then
                                Process_in_Day.OTH2 = Process_in_Day.OTH2 - Process_in_Day.Late_Total
                                If Process_in_Day.OTH2 < 0 Then
                                    Process_in_Day.OTH2 = 0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            CutLate_()
        End If
        If Process_in_Day.CkTypeLeave_HB Then
            If Process_in_Day.Time_Out <> #12:00:00 AM# Then
                ' Example: break start 12:00 and time out 11:45 give a Beforce_Total of 15
                ' minutes.
                If Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then
                    Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, Shift_in_Day1.TimebreakS)
                End If
            End If
            CutBeforce_()
        End If
    End Sub

End Class
