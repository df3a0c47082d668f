' Computes each selected employee's service allowance for the pay period set in the two calendar
' pickers and passes the result to Save_Data2. Cal_PTK loads employees of the login company that
' match Resignstatus=1 and chkDeletePerson=1 and have a TAM_SETService row, narrowed by the
' radio-button choice. For each employee it prorates the monthly amount by thirtieths on a join or
' resign inside the period. It then deducts absence and leave time summed from TAM_TimeDay. The
' shared ds_Table keeps each query's result under a fixed table name, and sqlStr and cl are reused
' as scratch text, so each result is read before the next query overwrites them.
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start of the pay period; the join test, the resign range and the time-day range all read its
    ''' date.
    ''' </summary>
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    ''' <summary>
    ''' End of the pay period, inclusive both in the proration day count and in the SQL BETWEEN
    ''' ranges.
    ''' </summary>
    Friend WithEvents CalendarCombo2 As Janus.Windows.CalendarCombo.CalendarCombo
    ''' <summary>
    ''' Advanced once per employee inside the loop.
    ''' </summary>
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar

    Dim L(4) As Double

    Sub Cal_PTK()
        Dim Tcak As String
        Dim CalDD As Integer
        Dim sumMoney_P As Double
        Dim countRec(2) As Long
        Dim TNum(2), By, y, cl As String
        Dim HpDay(5), HpTime(5), HpMin(5) As Integer
        Dim CkSSO(20) As Boolean
        Dim sumTA, T_OT, ckMoney, Mtime As Double
        Dim Jm As String
        Dim JC As String

        ' Clearing a table that ds_Table does not hold yet throws, so the first run lands in the
        ' empty Catch and carries on.
        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try

        If rdb_All.Checked = True Then
            cl = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With group mode selected but no group picked, the method returns before any query,
            ' Del_Data call or message.
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Sub
            End If
            ' The group number is spliced into the column name, so group 3 filters on
            ' PNT_Person.Cmb3ID; a blank range bound becomes 0 through Val.
            If mcc_SelectGroup.Value > 0 Then
                cl = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so an employee code with an apostrophe stays inside the
            ' SQL string literal.
            cl = " and (PNT_Person.PersonCode between '" & _
                Replace(Trim(mccS_Emp.Text & ""), "'", "''") & _
                "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' The fixed company and status conditions are prepended, so the "All" choice with an empty
        ' cl still applies them.
        cl = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & cl
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.TypeProcessSalary,PNT_Person.StartDate ,TAM_SETService.*  ,1 as ck1 " & LoginTime.sqlForm & _
            "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & cl & _
            "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        countRec(0) = 0
        countRec(1) = 0
        countRec(2) = 0
        Me.XtraProgressBar1.BarValue = 0
        countRec(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        ' Runs once, after the employee list is loaded and before the first Save_Data2 call in the
        ' loop.
        Del_Data()
        For Each rec As DataRow In ds_Table.Tables("TAM_SETService").Rows
            Tcak = ""
            T_OT = 0
            ' The appended space lets Val read a null amount as 0; TNum(1) keeps the unprorated
            ' monthly amount for saving.
            sumMoney_P = Val(rec("Money_Service") & " ")
            TNum(1) = sumMoney_P
            ' The start date must be strictly after the period start, so someone who joins on the
            ' first day of the period keeps the full amount.
            If Trim(rec("StartDate") & "") <> "" AndAlso (rec("StartDate").date > CalendarCombo1.Value.Date And rec("StartDate").date <= CalendarCombo2.Value.Date) Then
                ' Example: amount 9000, period 1st to 30th, start on the 21st gives CalDD = 9 + 1
                ' = 10 and 9000 / 30 * 10 = 3000.00.
                CalDD = DateDiff(DateInterval.Day, rec("StartDate").date, CalendarCombo2.Value.Date) + 1
                ' Dividing by 30 treats every month as 30 days; the Format string rounds to two
                ' decimals before the text goes back into the Double.
                sumMoney_P = Format(sumMoney_P / 30 * CalDD, "##.00")
                Tcak = "เข้าระหว่างงวด"
            End If

            Try
                ds_Table.Tables("Resign").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' Only resign records with ResignStatus 0 dated inside the period count; if several
            ' match, the first row returned is used.
            sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & rec("PersonID") & _
                " and  (Resigndate   between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and '" & ConvertDate(CalendarCombo2.Value.Date) & "') "
            da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
            If ds_Table.Tables("Resign").Rows.Count > 0 Then
                ' The resign day is not counted. E.g. period from the 1st with a resign date of
                ' the 11th gives 10 days. If the joining branch also applied, days are counted
                ' from the start date and the full monthly amount is prorated.
                If Tcak <> "" Then
                    CalDD = DateDiff(DateInterval.Day, rec("StartDate").date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                Else
                    CalDD = DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                End If
                ' Proration starts again from the full Money_Service, so the resign result
                ' replaces both the join-prorated amount and the join label.
                sumMoney_P = Format(Val(rec("Money_Service") & " ") / 30 * CalDD, "##.00")
                Tcak = "ออกระหว่างงวด"
            End If

            ''เบียดบังเวลาลา , ขาด , สาย , ออกก่อน-----
            countRec(1) = countRec(1) + 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                ' Example: the 3rd of 12 employees gives Int(3 / 12 * 100) = 25; the guard stops
                ' updates once the bar reaches BarMax.
                Me.XtraProgressBar1.BarValue = Int(countRec(1) / countRec(0) * 100)
                Me.XtraProgressBar1.TextBegin = rec("NName") & "... "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If


            ' Only the column list is built here; the SELECT head is prepended when the full query
            ' is assembled below, so these lines must run first.
            sqlStr = " , sum(LeaveI1+LeaveD1) as L1 "
            sqlStr = sqlStr & ", sum(LeaveI2+LeaveD2) as L2 "
            sqlStr = sqlStr & ", sum(LeaveI3+LeaveD3) as L3 "
            sqlStr = sqlStr & ", sum(LeaveI4+LeaveD4) as L4 "
            sqlStr = sqlStr & ", sum(LeaveI5+LeaveD5) as L5 "
            sqlStr = sqlStr & ", sum(LeaveI6+LeaveD6) as L6 "
            sqlStr = sqlStr & ", sum(LeaveI7+LeaveD7) as L7 "
            sqlStr = sqlStr & ", sum(LeaveI8+LeaveD8) as L8 "
            sqlStr = sqlStr & ", sum(LeaveI9+LeaveD9) as L9 "
            sqlStr = sqlStr & ", sum(LeaveI10+LeaveD10) as L10 "
            sqlStr = sqlStr & ", sum(LeaveI11+LeaveD11) as L11 "
            sqlStr = sqlStr & ", sum(LeaveI12+LeaveD12) as L12 "
            sqlStr = sqlStr & ", sum(LeaveI13+LeaveD13) as L13 "
            sqlStr = sqlStr & ", sum(LeaveI14+LeaveD14) as L14 "
            sqlStr = sqlStr & ", sum(LeaveI15+LeaveD15) as L15 "
            sqlStr = sqlStr & ", sum(LeaveI16+LeaveD16) as L16 "
            sqlStr = sqlStr & ", sum(LeaveI17+LeaveD17) as L17 "
            sqlStr = sqlStr & ", sum(LeaveI18+LeaveD18) as L18 "
            sqlStr = sqlStr & ", sum(LeaveI19+LeaveD19) as L19 "
            sqlStr = sqlStr & ", sum(LeaveI20+LeaveD20) as L20 "
            Try
                ds_Table.Tables("T").Clear()
                Reset()
            Catch ex As Exception
            End Try

            ' cl is reused for the per-employee filter, since the list filter has served its
            ' purpose once the employee rows are loaded.
            cl = "  Where   PNT_Person.PersonID =" & rec("PersonID") & " " & _
            " and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "
            ' Grouping by the person gives at most one row per employee, holding totals over every
            ' TAM_TimeDay row in the period.
            sqlStr = "Select PNT_Person.PersonID " & sqlStr & ", sum(Late_TimeIn_Cut) as CL,sum(Beforce_TimeOut_Cut) as CB  , SUM(TAM_TimeDay.C_DayAbs_D) as Abs ,SUM(TAM_TimeDay.TLeaveD) as LD " & _
                 LoginTime.sqlForm & _
                "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID  " & _
                    " INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & cl & _
                 "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, sqlStr, "T", False)

            sumTA = 0
            Mtime = 0
            ' With no time-day rows in the period both totals stay 0 and no deduction is taken.
            If ds_Table.Tables("T").Rows.Count > 0 Then
                sumTA = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                ' Mtime adds up all twenty leave totals, each already the sum of its LeaveI and
                ' LeaveD columns.
                Mtime = Val(ds_Table.Tables("T").Rows(0)("L1") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L2") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L3") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L4") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L5") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L6") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L7") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L8") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L9") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L10") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L11") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L12") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L13") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L14") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L15") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L16") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L17") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L18") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L19") & "")
                Mtime = Mtime + Val(ds_Table.Tables("T").Rows(0)("L20") & "")
            End If
            ' Employees whose TypeProcessSalary is "M" use LoginTime.HP_M as the day length; all
            ' others use LoginTime.HP_D.
            If rec("TypeProcessSalary") = "M" Then
                ' Renders a total as days-hh:mm: whole days by integer division by the day length,
                ' then the remainder split by 60. Example: 1000 with a day length of 480 gives 2
                ' days, remainder 40, so "2-00:40".
                Jm = sumTA \ LoginTime.HP_M & "-" & Format((sumTA Mod LoginTime.HP_M) \ 60, "00") & ":" & Format((sumTA Mod LoginTime.HP_M) Mod 60, "00")

                JC = Mtime \ LoginTime.HP_M & "-" & Format((Mtime Mod LoginTime.HP_M) \ 60, "00") & ":" & Format((Mtime Mod LoginTime.HP_M) Mod 60, "00")

                ' Absence and leave are added and turned into fractional days, e.g. (600 + 360) /
                ' 480 = 2 days.
                sumTA = sumTA + Mtime
                sumTA = sumTA / LoginTime.HP_M

            Else

                Jm = sumTA \ LoginTime.HP_D & "-" & Format((sumTA Mod LoginTime.HP_D) \ 60, "00") & ":" & Format((sumTA Mod LoginTime.HP_D) Mod 60, "00")

                JC = Mtime \ LoginTime.HP_D & "-" & Format((Mtime Mod LoginTime.HP_D) \ 60, "00") & ":" & Format((Mtime Mod LoginTime.HP_D) Mod 60, "00")

                sumTA = sumTA + Mtime
                sumTA = sumTA / LoginTime.HP_D

            End If
            ''เบียดบังเวลาลา , ขาด , สาย , ออกก่อน-----
            ckMoney = sumMoney_P / 30 * sumTA
            ' The deduction is rounded with ModulClass.ckDigi first, so the net is taken from the
            ' rounded deduction and then rounded again.
            ckMoney = Format(ckMoney, ModulClass.ckDigi)
            sumMoney_P = sumMoney_P - ckMoney
            sumMoney_P = Format(sumMoney_P, ModulClass.ckDigi)
            ' Saves the net amount, the absence and leave texts, overtime as the text "0", the
            ' unprorated monthly amount, the deduction and the join or resign label, which stays
            ' empty for a full period.
            Save_Data2(rec("PersonID"), sumMoney_P, Jm, JC, By, y, T_OT & "", TNum(1), ckMoney, Tcak, 0)
        Next

        ' Shown once after the loop, even when no employee matched the filter.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
End Class
