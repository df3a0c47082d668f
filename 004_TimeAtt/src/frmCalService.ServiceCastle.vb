' Recalculates a per-employee service amount for the period from the CalendarCombo1 start date to
' the CalendarCombo2 end date and writes one result per employee. CalService loads the filtered
' employees that have a TAM_SETService row and sets a base amount for each. It then walks the
' employees, prorating by start date or resignation, and deducts a per-minute rate times the value
' from CalABS before calling Save_Data. The _Castle functions total time, absence or selected
' leave columns for one employee over the same period and convert the total to days. All methods
' share ds_Table, sqlStr and the L array, so each call overwrites what the previous one left
' there.
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its number is the divisor that turns a period amount into a daily amount, for example 3000 /
    ''' 30 = 100 per day.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox

    Sub CalService()
        '-------------------------------------------------
        Try
            ' On the first run the table does not exist yet, so the lookup returns Nothing and
            ' Clear throws; the empty Catch lets the run continue.
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try
        '-------------------------------------------------
        Dim BaseOverTime As Double
        Dim abs As Double
        Dim Ck_Emp, Ck_Cm1 As String
        ' If no option is checked, Ck_Emp stays Nothing, and it adds nothing when concatenated
        ' into the WHERE clause.
        If rdb_All.Checked = True Then Ck_Emp = ""
        If rdb_Cm1.Checked = True Then
            ' An empty group selection ends the run here, after the table has already been cleared
            ' and before anything is saved.
            If Trim(mcc_SelectGroup.Value & "") = "" Then Return
            If mcc_SelectGroup.Value > 0 Then
                ' The group number becomes part of the column name, so a group value of 3 filters
                ' on PNT_Person.Cmb3ID within the numeric range from the two combos.
                Ck_Emp = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that a quote typed into a person code stays inside the
            ' SQL string literal.
            Ck_Emp = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        '----sql-----
        Ck_Cm1 = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ") " & " " & Ck_Emp
        sqlStr = LoginTime.sqlPersonName + " ,PNT_Person.TypeProcessSalary,PNT_Person.StartDate ,TAM_SETService.* " & " ,1 as ck1 " & LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & Ck_Cm1 & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        '---------------------------
        If RadioButton1.Checked = True Then
            ' Split mode divides the entered total evenly, so 9000 across 3 employees gives 3000
            ' each. With no rows the value stays 0.
            If ds_Table.Tables("TAM_SETService").Rows.Count > 0 Then BaseOverTime = Val(TextBox1.Text) / ds_Table.Tables("TAM_SETService").Rows.Count
        Else
            BaseOverTime = Val(TextBox1.Text)
        End If
        ' Save_M receives the employee count and the per-person base before any per-employee rows
        ' are deleted or saved.
        Call Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, BaseOverTime)
        '----------------
        '---------------
        Dim Ck_P(2) As Long
        Ck_P(0) = 0
        Ck_P(1) = 0
        Ck_P(2) = 0  '%  
        XtraProgressBar1.BarValue = 0
        ' Used below as the progress denominator. The loop only runs when rows exist, so it is
        ' never zero there.
        Ck_P(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        '--------
        Dim BaseOverTime2 As Double = BaseOverTime
        Call Del_Data()
        '--------
        For Each Rs As DataRow In ds_Table.Tables("TAM_SETService").Rows
            ' Proration below changes BaseOverTime, so each employee starts again from the
            ' unprorated per-person base.
            BaseOverTime = BaseOverTime2

            Dim ot1, ot2 As String
            Dim L1, L2 As String
            L1 = ""
            L2 = ""

            Ck_P(1) = Ck_P(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Progress is the percentage of rows done, e.g. row 5 of 20 gives 25.
                XtraProgressBar1.BarValue = Int((Ck_P(1) / Ck_P(0)) * 100)
                XtraProgressBar1.TextBegin = Rs("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' L is shared with the _Castle functions and possibly with CalABS, so it is zeroed for
            ' each employee before use.
            L(1) = 0 '  In
            L(2) = 0 '  Out
            L(3) = 0 '  วันละ4ช.ม++
            L(4) = 0 '  วันละ4ช.ม--
            abs = CalABS(Rs("PersonID"))

            ' An employee whose start date falls on or after the period end is saved with a zero
            ' amount and blank times, and GoTo L_1 skips the rest of that iteration.
            If Trim(Rs("StartDate") & "") <> "" AndAlso Rs("StartDate").date >= CalendarCombo2.Value.Date Then
                Save_Data(Rs("PersonID"), 0, "", "", "", "")
                GoTo L_1
            ElseIf Trim(Rs("StartDate") & "") <> "" AndAlso (ckprorate And (Rs("StartDate").date > CalendarCombo1.Value.Date And Rs("StartDate").date <= CalendarCombo2.Value.Date)) Then
                Dim S1 As Integer
                ' Counts days inclusive of both ends. Starting on the 21st with a period ending on
                ' the 30th gives 10, so with a base of 3000 and a divisor of 30 the amount becomes
                ' 3000 / 30 * 10 = 1000.
                S1 = DateDiff(DateInterval.Day, CDate(Rs("StartDate").date), CalendarCombo2.Value.Date) + 1
                BaseOverTime = BaseOverTime / Val(TextBox3.Text) * S1

            End If
            '-----------------------------------------------------------
            If LoginTime.TypeProcess = 19 Then
                '----------
                '-------------------------
                Try
                    ' Same guard as the first clear: the Resign table is missing on the first
                    ' employee.
                    ds_Table.Tables("Resign").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                '-------------
                sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & Rs("PersonID") & "" & " and  ( Resigndate >= '" & ConvertDate(CalendarCombo1.Value.Date) & "'     and Resigndate <= '" & ConvertDate(CalendarCombo2.Value.Date) & "'   )  "
                da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                Dim s2 As Integer
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    ' Only the first resignation row in the period is used. The count excludes the
                    ' resignation date itself: a period from the 1st with a resignation on the
                    ' 16th gives 15 days. When start-date proration applies, the count runs from the
                    ' start date instead and replaces that proration.
                    Dim dFrom As Date = CalendarCombo1.Value.Date
                    If Trim(Rs("StartDate") & "") <> "" AndAlso (ckprorate And Rs("StartDate").date > dFrom) Then dFrom = Rs("StartDate").date
                    s2 = DateDiff(DateInterval.Day, dFrom, CDate(ds_Table.Tables("Resign").Rows(0)("Resigndate")))
                    BaseOverTime = BaseOverTime2 / Val(TextBox3.Text) * s2
                End If

            End If
            '----------caltime----
            If L(3) > 0 Then
                ' Minutes are shown as hh:mm, so 125 becomes "02:05". A zero or negative value
                ' gives an empty string.
                ot1 = Format(L(3) \ 60, "00") & ":" & Format(L(3) Mod 60, "00")
            Else
                ot1 = ""
            End If
            If L(4) > 0 Then
                ot2 = Format(L(4) \ 60, "00") & ":" & Format(L(4) Mod 60, "00")
            Else
                ot2 = ""
            End If
            Dim BaseOverTime1 As Double
            ' This is the daily rate. Dividing it by HP_M or HP_D below gives a rate per minute,
            ' because the formatting treats HP_M/HP_D as minutes in one working day.
            BaseOverTime1 = BaseOverTime / Val(TextBox3.Text)
            If Rs("TypeProcessSalary") = "M" Then
                ' Minutes are shown as days-hh:mm. With 480 minutes per day, 1000 minutes gives 2
                ' days and 40 minutes left over, shown as "2-00:40".
                L1 = L(1) \ LoginTime.HP_M & "-" & Format((L(1) Mod LoginTime.HP_M) \ 60, "00") & ":" & Format((L(1) Mod LoginTime.HP_M) Mod 60, "00")
                L2 = L(2) \ LoginTime.HP_M & "-" & Format((L(2) Mod LoginTime.HP_M) \ 60, "00") & ":" & Format((L(2) Mod LoginTime.HP_M) Mod 60, "00")
                BaseOverTime1 = BaseOverTime1 / LoginTime.HP_M
            Else
                L1 = L(1) \ LoginTime.HP_D & "-" & Format((L(1) Mod LoginTime.HP_D) \ 60, "00") & ":" & Format((L(1) Mod LoginTime.HP_D) Mod 60, "00")
                L2 = L(2) \ LoginTime.HP_D & "-" & Format((L(2) Mod LoginTime.HP_D) \ 60, "00") & ":" & Format((L(2) Mod LoginTime.HP_D) Mod 60, "00")
                BaseOverTime1 = BaseOverTime1 / LoginTime.HP_D
            End If
            ' The deduction is abs times the per-minute rate. With 3000, a divisor of 30 and
            ' HP_D=480, the rate is 100/480 per minute, so abs=240 deducts 50 and 2950 is saved.
            If abs > 0 Then
                Save_Data(Rs("PersonID"), BaseOverTime - (abs * BaseOverTime1), L1, L2, ot1, ot2)
            Else
                Save_Data(Rs("PersonID"), BaseOverTime, L1, L2, ot1, ot2)
            End If


' Target of the skip for employees who start after the period. Control resumes with the next row.
L_1:     Next
        '-------------------------------
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
        '-------------------------------
    End Sub
    ''' <summary>
    ''' Sums C_DayInc_D over TypeOT='N' days in the inclusive period for one person and divides the
    ''' total by HP_M or HP_D, according to the salary type, to get days. It leaves the raw total in
    ''' the shared L(1).
    ''' </summary>
    Function CalWork_Castle(ByVal IdEmp As Double, ByVal TypeProcessSalary As String) As Double
        Dim Qty_Work As Double
        Qty_Work = 0
        Try
            ds_Table.Tables("T").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim Ck_Sql1 As String = "  Where   PNT_Person.PersonID =" & IdEmp & "" & "  and TAM_TimeDay.TypeOT='N' and  TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "
        sqlStr = "Select PNT_Person.PersonID , SUM(TAM_TimeDay.C_DayInc_D) as DayInc " & LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & "  INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & Ck_Sql1 & "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
        da_Table.GetDataset(ds_Table, sqlStr, "T", False)
        '---------------
        L(1) = 0

        If ds_Table.Tables("T").Rows.Count > 0 Then
            ' The grouping yields at most one row for a single PersonID. With no rows L(1) stays
            ' 0, so the result is 0.
            L(1) = Val(ds_Table.Tables("T").Rows(0)("DayInc") & "")
        End If
        If TypeProcessSalary = "M" Then
            Qty_Work = L(1) / LoginTime.HP_M
        Else
            Qty_Work = L(1) / LoginTime.HP_D
        End If
        Return Qty_Work
    End Function
    ''' <summary>
    ''' Works like CalWork_Castle but sums C_DayAbs_D over every TypeOT in the period. It also
    ''' overwrites L(1).
    ''' </summary>
    Function CalABS_Castle(ByVal IdEmp As Double, ByVal TypeProcessSalary As String) As Double
        Dim Qty_Work As Double
        Qty_Work = 0
        Try
            ds_Table.Tables("T").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim Ck_Sql1 As String = "  Where   PNT_Person.PersonID =" & IdEmp & "" & "  and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "
        sqlStr = "Select PNT_Person.PersonID , SUM(TAM_TimeDay.C_DayAbs_D) as Abs " & LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & "  INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & Ck_Sql1 & "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
        da_Table.GetDataset(ds_Table, sqlStr, "T", False)
        '---------------
        L(1) = 0

        If ds_Table.Tables("T").Rows.Count > 0 Then
            L(1) = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
        End If
        If TypeProcessSalary = "M" Then
            Qty_Work = L(1) / LoginTime.HP_M
        Else
            Qty_Work = L(1) / LoginTime.HP_D
        End If
        Return Qty_Work
    End Function
    ''' <summary>
    ''' Adds only the leave columns whose LCk_castle flag is set, then converts the sum to days with
    ''' HP_M or HP_D. L is not touched, but sqlStr and table "T" are replaced.
    ''' </summary>
    Function CalLA_Castle(ByVal IdEmp As Double, ByVal TypeProcessSalary As String) As Double
        Dim Qty_LA, QtyDay As Double
        QtyDay = 0
        Qty_LA = 0
        sqlStr = " , sum(LeaveI1+LeaveD1) as L1 "
        sqlStr &= ", sum(LeaveI2+LeaveD2) as L2 "
        sqlStr &= ", sum(LeaveI3+LeaveD3) as L3 "
        sqlStr &= ", sum(LeaveI4+LeaveD4) as L4 "
        sqlStr &= ", sum(LeaveI5+LeaveD5) as L5 "
        sqlStr &= ", sum(LeaveI6+LeaveD6) as L6 "
        sqlStr &= ", sum(LeaveI7+LeaveD7) as L7 "
        sqlStr &= ", sum(LeaveI8+LeaveD8) as L8 "
        sqlStr &= ", sum(LeaveI9+LeaveD9) as L9 "
        sqlStr &= ", sum(LeaveI10+LeaveD10) as L10 "
        sqlStr &= ", sum(LeaveI11+LeaveD11) as L11 "
        sqlStr &= ", sum(LeaveI12+LeaveD12) as L12 "
        sqlStr &= ", sum(LeaveI13+LeaveD13) as L13 "
        sqlStr &= ", sum(LeaveI14+LeaveD14) as L14 "
        sqlStr &= ", sum(LeaveI15+LeaveD15) as L15 "
        sqlStr &= ", sum(LeaveI16+LeaveD16) as L16 "
        sqlStr &= ", sum(LeaveI17+LeaveD17) as L17 "
        sqlStr &= ", sum(LeaveI18+LeaveD18) as L18 "
        sqlStr &= ", sum(LeaveI19+LeaveD19) as L19 "
        sqlStr &= ", sum(LeaveI20+LeaveD20) as L20 "
        '---- 
        Try
            ds_Table.Tables("T").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim Ck_Sql1 As String = "  Where   PNT_Person.PersonID =" & IdEmp & "" & "  and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "
        sqlStr = "Select PNT_Person.PersonID " & sqlStr & "   " & LoginTime.sqlForm & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & "  INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & Ck_Sql1 & "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
        da_Table.GetDataset(ds_Table, sqlStr, "T", False)
        '--------
        If ds_Table.Tables("T").Rows.Count > 0 Then
            ' The first flag assigns instead of adding, which gives the same result because QtyDay
            ' starts at 0.
            If LCk_castle(1) = True Then QtyDay = Val(ds_Table.Tables("T").Rows(0)("L1") & "")
            If LCk_castle(2) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L2") & "")
            If LCk_castle(3) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L3") & "")
            If LCk_castle(4) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L4") & "")
            If LCk_castle(5) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L5") & "")
            If LCk_castle(6) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L6") & "")
            If LCk_castle(7) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L7") & "")
            If LCk_castle(8) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L8") & "")
            If LCk_castle(9) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L9") & "")
            If LCk_castle(10) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L10") & "")
            If LCk_castle(11) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L11") & "")
            If LCk_castle(12) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L12") & "")
            If LCk_castle(13) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L13") & "")
            If LCk_castle(14) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L14") & "")
            If LCk_castle(15) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L15") & "")
            If LCk_castle(16) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L16") & "")
            If LCk_castle(17) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L17") & "")
            If LCk_castle(18) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L18") & "")
            If LCk_castle(19) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L19") & "")
            If LCk_castle(20) = True Then QtyDay = QtyDay + Val(ds_Table.Tables("T").Rows(0)("L20") & "")
        End If
        ' For example, 960 leave minutes with HP_D=480 returns 2 days.
        If TypeProcessSalary = "M" Then
            Qty_LA = QtyDay / LoginTime.HP_M
        Else
            Qty_LA = QtyDay / LoginTime.HP_D
        End If
        Return Qty_LA
    End Function
    '-----------
    Function CalPercent_Castle(ByVal IdEmp As Double) As Double
        Dim CkValue As Double
        CkValue = 0
        ' Maps the given value to a percentage: 1 gives 100, 7 gives 50, 10 gives 25, and 11, 17
        ' or any other value give 0.
        If IdEmp = 1 Then
            CkValue = 100

        End If
        If IdEmp = 7 Then
            CkValue = 50

        End If
        If IdEmp = 10 Then
            CkValue = 25

        End If
        If IdEmp = 11 Then
            CkValue = 0

        End If
        If IdEmp = 17 Then
            CkValue = 0

        End If

        ' Because no branch sets a nonzero value for other inputs, unlisted values fall through to
        ' 0.
        Return CkValue

    End Function

End Class
