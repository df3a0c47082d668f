' Computes an employee's subsidy amounts for the period TDate(1)..TDate(2) from daily TAM_TimeDay
' rows. Cal_Subsidy_allownace sums leave per type into C_Diligent and prorates ElnoZo_Sp1 when
' CK_Resign or the start date puts a join or resignation inside the period. It then scales
' ElnoZo_Sp1 by absence, lateness and leave. CalVeldaDor zeroes a second allowance when any leave
' type flagged in the company's TAM_VeldaDorSue row has C_Leave above zero. CalSPElnozo2 scans
' days for a run of clean normal days and may restore ElnoZo_Sp1 and raise ElnoZo_Sp2; every
' routine shares ds_Table, sqlStr, sp_str, drEmp and TmpPersonID.
Option Compare Text
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Partial Public Class C_ProcessDiligent
    ''' <summary>
    ''' ElnoZo_Sp1 starts at the employee's base rate. It is then prorated for joining or
    ''' resigning inside TDate(1)..TDate(2), and finally scaled by absences, lateness and leave.
    ''' </summary>
    Sub Cal_Subsidy_allownace()
        ' Appending "" before Val turns a DBNull or non-numeric base rate into 0 instead of
        ' throwing.
        ElnoZo_Sp1 = Val(drEmp.Item("ElnoZo_Sp1") & "")
        Dim p As Integer, LeaveStr As String
        p = 2
        Try
            ' The Try covers the first call, when the "ckLeave" table does not yet exist in
            ' ds_Table and the Clear fails.
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Only days inside the period where leave type p has a positive LeaveI or LeaveD value are
        ' matched.
        LeaveStr = " and (LeaveI" & p & " > 0 or LeaveD" & p & " > 0 )  and " & _
        " (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "
        sqlStr = "SELECT   sum(LeaveI" & p & "  + LeaveD" & p & ") as L " & _
        " From TAM_TimeDay Where Personid=" & TmpPersonID & LeaveStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        ' SUM with no matching days still returns one row whose L is NULL, so the IsDBNull test is
        ' what skips the "no leave" case.
        If ds_Table.Tables("ckLeave").Rows.Count > 0 AndAlso Not IsDBNull(ds_Table.Tables("ckLeave").Rows(0).Item("L")) Then
            C_Diligent.ck_Leave(p) = True
            C_Diligent.C_Leave(p) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("L") & "")
            ' Rows.Count is the single aggregate row here, so the note shows (1) rather than a day
            ' count.
            TmpStr &= "" & M_Declared.LoginTime.Leave(p) & "(" & ds_Table.Tables("ckLeave").Rows.Count & ")"
        End If
        p = 3
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        LeaveStr = " and (LeaveI" & p & " > 0 or LeaveD" & p & " > 0 )  and " & _
        " (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "
        sqlStr = "SELECT sum(LeaveI" & p & "  + LeaveD" & p & ") as L " & _
        " From TAM_TimeDay Where Personid=" & TmpPersonID & LeaveStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 AndAlso Not IsDBNull(ds_Table.Tables("ckLeave").Rows(0).Item("L")) Then
            C_Diligent.ck_Leave(p) = True
            C_Diligent.C_Leave(p) = Val(ds_Table.Tables("ckLeave").Rows(0).Item("L") & "")
            TmpStr &= "" & M_Declared.LoginTime.Leave(p) & "(" & ds_Table.Tables("ckLeave").Rows.Count & ")"
        End If
        Dim C_Leave23 As Double
        ' Example: leave types 2 and 3 sum to 16 and HP_D is 8, giving C_Leave23 = 2, which falls
        ' in the 0.9 band below.
        If drEmp.Item("TypeProcessSalary") = "M" Then
            C_Leave23 = ((C_Diligent.C_Leave(2) + C_Diligent.C_Leave(3)) / M_Declared.LoginTime.HP_M)
            ' After this, C_Leave(2) and C_Leave(3) read as zero. Any later check on them, such as
            ' the CT2/CT3 test in CalVeldaDor, sees no leave.
            C_Diligent.C_Leave(2) = 0
            C_Diligent.C_Leave(3) = 0
        Else
            C_Leave23 = ((C_Diligent.C_Leave(2) + C_Diligent.C_Leave(3)) / M_Declared.LoginTime.HP_D)
            C_Diligent.C_Leave(2) = 0
            C_Diligent.C_Leave(3) = 0
        End If


        ' Types 17 and 19 count matching days (rows) instead of summing amounts, so C_Leave(17) is
        ' a number of days.
        p = 17
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        LeaveStr = " and (LeaveI" & p & " > 0 or LeaveD" & p & " > 0 )  and " & _
        " (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT  WorkDay" & _
        " From TAM_TimeDay Where Personid=" & TmpPersonID & LeaveStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_Leave(p) = True
            C_Diligent.C_Leave(p) = ds_Table.Tables("ckLeave").Rows.Count
            TmpStr &= "" & M_Declared.LoginTime.Leave(p) & "(" & ds_Table.Tables("ckLeave").Rows.Count & ")"
        End If
        p = 19
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        LeaveStr = " and (LeaveI" & p & " > 0 or LeaveD" & p & " > 0 )  and " & _
        " (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT  WorkDay" & _
        " From TAM_TimeDay Where Personid=" & TmpPersonID & LeaveStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_Leave(p) = True
            C_Diligent.C_Leave(p) = ds_Table.Tables("ckLeave").Rows.Count
            TmpStr &= "" & M_Declared.LoginTime.Leave(p) & "(" & ds_Table.Tables("ckLeave").Rows.Count & ")"
        End If
        ' Proration always divides by 30 whatever the month length. Example: base 3000 and
        ' resignation 10 days after TDate(1) inclusive gives 3000/30*10 = 1000.
        If CK_Resign() Then
            sp_str &= " ออกระหว่างงวด "
            If drEmp.Item("StartDate").date >= TDate(1).Date And drEmp.Item("StartDate").date <= TDate(2).Date Then
                sp_str = " เข้าระหว่างงวด-" & sp_str
                ' Reads the first row that CK_Resign just loaded into the "Resign" table, so
                ' CK_Resign must run before this line.
                ElnoZo_Sp1 = (ElnoZo_Sp1 / 30) * (DateDiff(DateInterval.Day, drEmp.Item("StartDate").date, ds_Table.Tables("Resign").Rows(0).Item("Resigndate")) + 1)
                ' ck_Abs and ck_Late are called only on these prorated paths.
                ck_Abs()
                ck_Late()
            Else
                ElnoZo_Sp1 = (ElnoZo_Sp1 / 30) * (DateDiff(DateInterval.Day, TDate(1), ds_Table.Tables("Resign").Rows(0).Item("Resigndate")) + 1)
                ck_Abs()
                ck_Late()
            End If
        ElseIf drEmp.Item("StartDate").date >= TDate(1).Date And drEmp.Item("StartDate").date <= TDate(2).Date Then
            sp_str &= " เข้าระหว่างงวด "
            ElnoZo_Sp1 = (ElnoZo_Sp1 / 30) * (DateDiff(DateInterval.Day, drEmp.Item("StartDate").date, TDate(2)) + 1)
            ck_Abs()
            ck_Late()
        End If
        ' Absence bands: more than 3 zeroes the amount, 1 to 3 halves it, and only 0 reaches the
        ' lateness and leave adjustments.
        If C_Diligent.C_Abs > 3 Then
            sp_str &= " Subsidy ขาดการเข้าออก" & "(" & C_Diligent.C_Abs & ")"
            ElnoZo_Sp1 = 0
        ElseIf C_Diligent.C_Abs > 0 And C_Diligent.C_Abs <= 3 Then
            sp_str &= "  Subsidy ขาดการเข้าออก" & "(" & C_Diligent.C_Abs & ")"
            ElnoZo_Sp1 = ElnoZo_Sp1 / 2
        Else
            ' Example: base 1000, S_Late 0 and no leave of types 2, 3, 17 or 19 gives 1100. S_Late
            ' 1 with no leave changes nothing.
            If C_Diligent.S_Late = 0 And C_Leave23 = 0 And C_Diligent.C_Leave(17) = 0 And C_Diligent.C_Leave(19) = 0 Then ElnoZo_Sp1 = ElnoZo_Sp1 * 1.1
            If C_Diligent.S_Late = 2 Or (C_Leave23 > 1 And C_Leave23 <= 2) Then
                sp_str &= " Subsidy สาย" & "(" & C_Diligent.S_Late & ")" & " ลาป่วย+กิจ" & "(" & C_Leave23 & ")"
                ElnoZo_Sp1 = ElnoZo_Sp1 * 0.9
            End If
            ' This test is separate from the 0.9 test, so both can apply. S_Late 2 with C_Leave23
            ' 2.5 gives 1000*0.9*0.8 = 720.
            If C_Diligent.S_Late > 2 Or (C_Leave23 > 2) Then
                sp_str &= " Subsidy สาย" & "(" & C_Diligent.S_Late & ")" & " ลาป่วย+กิจ" & "(" & C_Leave23 & ")"
                ElnoZo_Sp1 = ElnoZo_Sp1 * 0.8
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when a PNT_Resign row with ResignStatus 0 falls inside the period. It leaves
    ''' those rows in the "Resign" table for the caller. If Clear throws, Reset is skipped.
    ''' </summary>
    Function CK_Resign() As Boolean
        CK_Resign = False
        Try
            ds_Table.Tables("Resign").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = " Select  Resigndate " & _
          " FROM  PNT_Resign " & _
          " Where  ResignStatus=0" & _
          " and   PersonID=" & TmpPersonID & " and  (Resigndate   between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
        da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
        If ds_Table.Tables("Resign").Rows.Count > 0 Then
            CK_Resign = True
        End If
    End Function
    ''' <summary>
    ''' Starts from SpDiligent_Elnozo and returns 0 if any CT1..CT20 flag on the company's first
    ''' TAM_VeldaDorSue row is set for a leave type whose C_Leave is above zero. It also empties
    ''' sp_str, discarding notes built earlier.
    ''' </summary>
    Function CalVeldaDor() As Double
        sp_str = ""
        CalVeldaDor = Val(drEmp.Item("SpDiligent_Elnozo") & "")
        Try
            ds_Table.Tables("TAM_VeldaDorSue").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " Select * from TAM_VeldaDorSue " & _
        " where id_Company=" & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_VeldaDorSue", False)
        If ds_Table.Tables("TAM_VeldaDorSue").Rows.Count > 0 Then
            ' An exception inside the loop, such as a missing CT column, ends the checks early but
            ' keeps the value reached so far.
            Try
                For I As Integer = 1 To 20
                    If ds_Table.Tables("TAM_VeldaDorSue").Rows(0).Item("CT" & I) = True And C_Diligent.C_Leave(I) > 0 Then
                        sp_str &= "  ลา" & M_Declared.LoginTime.Leave(I)
                        CalVeldaDor = 0
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
        ' Notes are wrapped only when at least one flagged leave type was found.
        If sp_str <> "" Then sp_str = "(เงินค่าครองชีพ =  " & sp_str & ")"
    End Function
    ''' <summary>
    ''' Looks for p(5) consecutive clean normal days among rows on or after TCk and counts
    ''' qualifying holiday days in p(3). T_ receives the range text when the run completes.
    ''' </summary>
    Function CalSPElnozo2(T_1 As Date, T_2 As Date, TCk As Date) As Double
        T_ = ""
        Dim I As Integer, drd_ As DataRow, Tday As String
        Dim p(9) As Integer, OTCD2 As Integer, Typeday As String
        Try
            ds_Table.Tables("SP12").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   * " & _
        " From TAM_TimeDay Where Personid=" & TmpPersonID & _
        " and     (TAM_TimeDay.WorkDay between '" & ConvertDate(T_1) & "' and '" & ConvertDate(T_2) & "')  " & _
        "  Order by WorkDay asc "
        da_Table.GetDataset(ds_Table, sqlStr, "SP12", False)

        p(1) = 0 'วันทำงานจริง
        p(2) = 0
        p(3) = 0 'จำนวนวันทำงานปกติตามเงื่อนไข
        ' p(4) is the inclusive day count of the window. T_1 on the 1st and T_2 on the 15th gives
        ' 15.
        p(4) = DateDiff(DateInterval.Day, T_1, T_2) + 1
        p(5) = 0 'เงื่อนไขวันทำงานปกติ
        p(6) = 0 'จำนวนครั้งในการ OT ขั้นต่ำ
        p(7) = 0 'จำนวนวันทำงานปกติขั้นต่ำ
        p(9) = 0 'จำนวนครั้งในการ OT ขั้นต่ำ
        Try
            ds_Table.Tables("TAM_SETConFig_Elnozo").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = " Select * From TAM_SETConFig_Elnozo Where ID_Company=" & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETConFig_Elnozo", False)
        If ds_Table.Tables("TAM_SETConFig_Elnozo").Rows.Count > 0 Then
            p(5) = CInt(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0).Item("N1") & "")
            p(6) = CInt(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0).Item("N2") & "")
            p(7) = CInt(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0).Item("N3") & "")
            p(9) = CInt(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0).Item("N4") & "")
        End If
        p(8) = 0
        I = 0
        Tday = ""
        OTCD2 = 0

        ' Rows before TCk do nothing except update the previous-row values at the bottom of the
        ' loop. p(8) counts only rows processed after TCk.
        For Each drd_ In ds_Table.Tables("SP12").Rows
            If drd_.Item("WorkDay").date < TCk.Date Then
            ElseIf p(4) - p(8) < p(5) And p(1) = 0 Then
                Exit For
            Else
                If drd_.Item("TypeOT") = "N" Then
                    ' Any lateness, early leaving, leave or absence on a normal day resets the
                    ' run, the OT-day count and the holiday count to 0.
                    If drd_.Item("Late_TimeIn") = 0 And
                        drd_.Item("Beforce_TimeOut") = 0 And
                        drd_.Item("TLeaveD") = 0 And
                        drd_.Item("TLeaveI") = 0 And
                        drd_.Item("C_DayAbs_D") = 0 Then
                        p(1) += 1
                        If drd_.Item("OTH1") + drd_.Item("OTH2") + drd_.Item("OTH3") + drd_.Item("OTH4") + drd_.Item("OTH5") + drd_.Item("OTH6") >= p(6) Then
                            p(2) += 1
                        End If
                    Else
                        p(1) = 0
                        p(2) = 0
                        p(3) = 0
                    End If
                Else
                    ' A Sunday "H" day counts only if the previous row was "HD", was "H" with OTHA
                    ' hours, or was "N" with C_DayInc_D above 0. "HD" days count whenever the OTHA
                    ' hours reach p(9).
                    If drd_.Item("OTHA1") + drd_.Item("OTHA2") + drd_.Item("OTHA3") + drd_.Item("OTHA4") + drd_.Item("OTHA5") + drd_.Item("OTHA6") >= p(9) Then
                        If drd_.Item("TypeOT") = "H" And drd_.Item("WorkDay").Date.DayOfWeek = DayOfWeek.Sunday Then
                            If Tday = "HD" Then p(3) += 1
                            If Tday = "H" And I > 0 Then p(3) += 1
                            If Tday = "N" And OTCD2 > 0 Then p(3) += 1
                        End If
                        If drd_.Item("TypeOT") = "HD" Then
                            p(3) += 1
                        End If
                    End If
                End If
                ' The range text starts at T_1 plus one day, not at the first day of the run.
                If p(1) = p(5) Then
                    T_ = T_1.Date.AddDays(1) & " - " & drd_.Item("WorkDay").date
                    Exit For
                Else
                    p(8) += 1
                End If
            End If

            ' These hold the current row's values so the next iteration can read them as the
            ' previous day.
            OTCD2 = CInt(drd_.Item("C_DayInc_D"))
            Tday = drd_.Item("TypeOT") & ""
            I = (drd_.Item("OTHA1") + drd_.Item("OTHA2") + drd_.Item("OTHA3") + drd_.Item("OTHA4") + drd_.Item("OTHA5") + drd_.Item("OTHA6"))
        Next
        ' With no config row, p(5) is 0. If no rows are processed, p(1) also stays 0, so this test
        ' passes.
        If p(1) = p(5) Then
            If p(2) >= p(7) Then
                ' ElnoZo_Sp1 goes back to the base rate only if earlier rules left it at 0.
                If ElnoZo_Sp1 = 0 Then
                    ElnoZo_Sp1 = Val(drEmp.Item("ElnoZo_Sp1") & "")
                    sp_str &= "(ค่าซักผ้า  " & T_ & "  ) "
                End If
                ' ElnoZo_Sp2 only ever rises. A rate of 200 with p(3) of 2 gives 400, but an
                ' existing 500 is kept.
                If ElnoZo_Sp2 < Val(drEmp.Item("ElnoZo_Sp2") & "") * p(3) Then
                    ElnoZo_Sp2 = Val(drEmp.Item("ElnoZo_Sp2") & "") * p(3)
                    sp_str &= "(เบี้ยวันหยุด  " & T_ & "  ) "
                End If
            End If
        End If
    End Function

End Class
