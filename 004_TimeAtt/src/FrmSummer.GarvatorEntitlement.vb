' CalGarvator rebuilds TAP_SUMMER rows for a filtered set of employees, computing each one's
' entitlement, used time and remaining balance in minutes and storing them as "days-h:m" text. It
' reads a period start from company setup, loads the selected people into table "Age", and deletes
' their old TAP_SUMMER rows in one committed transaction. It then walks the people in PersonCode
' order, prorating entitlement over TAP_TmpSummerGarvator history and subtracting summed
' TAP_ALLLEAVE time. The ds_Table tables "N", "Age", "c" and "CKLSum", the r() array and the
' counters are shared across iterations and are reused for each person.
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX

Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form


    Public Sub CalGarvator()
        Dim dr As DataRow
        Dim ds As String
        Dim r() As String
        Dim HP_SH As Integer
        Dim In1 As Double  'มาสาย
        Dim tim() As Long
        Dim vTime() As Integer
        Dim ckE, i2, i1, i3 As Integer
        Dim DTStart(2) As Date
        Dim DD As Date
        ReDim r(10)

        ' The Clear sits in a Try so a missing table on the first run does not abort the
        ' calculation.
        Try
            ds_Table.Tables("N").Clear()
        Catch ex As Exception

        End Try
        Try
            ' SumLeave1 becomes DTStart(1), the start of the counting period; if there is no setup
            ' row or the read fails, the current time is used instead.
            sqlStr = "SELECT  SumLeave1  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            If ds_Table.Tables("N").Rows.Count > 0 Then
                DTStart(1) = ds_Table.Tables("N").Rows(0)("SumLeave1")
            Else
                DTStart(1) = Now
            End If

        Catch ex As Exception
            DTStart(1) = Now
        End Try

        Try
            ds_Table.Tables("Age").Clear()
            Reset()
        Catch ex As Exception

        End Try


        If rdb_All.Checked = True Then
            ds = ""
        End If
        ' The group filter needs a group selected, or nothing runs. Value 7 filters on LevelID,
        ' and any other value builds a Cmb<n>ID column name from the selected number.
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    ds = " and (PNT_Person.LevelID between " & Val("" & mccS_Cm1.Value) & " and " & Val("" & mccE_Cm1.Value) & ") "
                Else
                    ds = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val("" & mccS_Cm1.Value) & " and " & Val("" & mccE_Cm1.Value) & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes in the typed codes are doubled so they stay inside the SQL string
            ' literal.
            ds = " and (PNT_Person.PersonCode between '" & Replace(Trim("" & mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim("" & mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' People flagged with a nonzero ck_SummerAuto are left out, so their TAP_SUMMER rows are
        ' neither deleted nor rebuilt.
        sqlStr = "SELECT   PNT_Person.Salary, PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H, TAP_DataTime.New_Annal_M, TAP_DataTime.Move_Annal_D, TAP_DataTime.Move_Annal_H, TAP_DataTime.Move_Annal_M,PNT_Person.TypeProcessSalary,TAP_DataTime.ck_SummerAuto ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID, PNT_Person.Cmb4ID, PNT_Person.Cmb5ID,  PNT_Person.cmb6ID, PNT_Person.EmpTypeID, PNT_Person.LevelID , PNT_Person.PositionID  " & LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & LoginTime.L_Wh & ds & " and  ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null )  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Age", False)

        cExecute = New connExecute("")
        ' Every selected person's rows are removed and committed before any insert, including
        ' people later skipped for having no StartDate.
        cExecute.BeginTransaction()
        For Each dr In ds_Table.Tables("Age").Rows
            cmdsqlStr = "Delete From TAP_SUMMER  Where PersonID=" & dr("PersonID")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

        Next
        cExecute.Commit()

        ReDim tim(2)
        ckTE()

        tim(0) = 0
        tim(1) = 0
        tim(2) = 0
        XtraProgressBar1.BarValue = 0
        tim(0) = ds_Table.Tables("Age").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each dr In ds_Table.Tables("Age").Rows

            ' HP_SH is the number of minutes in one working day for this pay type; the \60 and Mod
            ' 60 splits below rely on minutes.
            If (dr("TypeProcessSalary") & "") = "M" Then
                HP_SH = LoginTime.HP_M
            Else
                HP_SH = LoginTime.HP_D


            End If

            If (dr("StartDate") & "") = "" Then

                '-------------การคำนวนอายุงาน
            Else
                ' r(2) is fractional service years (days/365). For example, a start of 2015-03-10
                ' with a stop of 2024-12-31 gives about 9.82.
                r(0) = DateDiff(DateInterval.Year, dr("StartDate"), ccMStop.Value.Date)
                r(1) = Month(CDate(dr("StartDate")))
                r(2) = DateDiff(DateInterval.Day, dr("StartDate"), ccMStop.Value.Date) / 365
                If mccMonth.Text <> "" Then
                    If r(1) < mccMonth.Value Then
                        If Not IsDBNull(dr("PassDate")) AndAlso dr("PassDate").year < ccMStop.Value.Year Then
                            r(0) += 1
                        End If
                        ' This shifts the start month relative to the chosen month. With mccMonth
                        ' 4, start month 3 becomes 12 and start month 6 becomes 3.
                        r(1) = (r(1) + 12) - (mccMonth.Value - 1)
                    Else
                        r(1) = (r(1) - (mccMonth.Value - 1))
                    End If
                End If
                '--------------------------

                '------------- วันลาสำหรับเพิ่มเงินเดือน
                i1 = 1
                r(3) = Val("" & dr("New_Annal_D") & "")
                Try
                    ds_Table.Tables("c").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "Select  TAP_TmpSummerGarvator.* From TAP_TmpSummerGarvator  Where TAP_TmpSummerGarvator.Date_  between '" & ConvertDate(DTStart(1)) & "' AND '" & ConvertDate(ccMStop.Value) & "'  and  TAP_TmpSummerGarvator.PersonID=" & dr("personid") & "   Order by TAP_TmpSummerGarvator.Date_ "
                da_Table.GetDataset(ds_Table, sqlStr, "c", False)
                If ds_Table.Tables("c").Rows.Count > 0 Then
                    DD = DTStart(1)
                    r(4) = 0
                    ' Each history row closes a segment that runs from DD to its Date_, prorated
                    ' at that row's oldSummer rate. For 6 days at 480 minutes over 181 days:
                    ' CInt(2880*181/365) = 1428.
                    For Each dr3 As DataRow In ds_Table.Tables("c").Rows
                        i1 = Val("" & dr3("oldSummer") & "") * HP_SH

                        r(4) = r(4) + CInt(i1 * ((DateDiff(DateInterval.Day, DD.Date, dr3("Date_")) + 1) / 365))
                        DD = dr3("Date_")
                        DD = DD.AddDays(1)
                    Next
                    ' The final segment runs from the day after the last history date to the stop
                    ' date at the current New_Annal_D rate.
                    i1 = Val(dr("New_Annal_D")) * HP_SH
                    r(4) = r(4) + CInt(i1 * ((DateDiff(DateInterval.Day, DD.Date, ccMStop.Value.Date) + 1) / 365))

                Else
                    ' Without history, someone who started after the period start is prorated from
                    ' StartDate; otherwise they get the full New_Annal_D days.
                    If dr("StartDate") > DTStart(1) And DTStart(1) <= ccMStop.Value.Date Then

                        i1 = Val(dr("New_Annal_D")) * HP_SH
                        r(4) = CInt(i1 * ((DateDiff(DateInterval.Day, CDate(dr("StartDate")), ccMStop.Value.Date) + 1) / 365))
                    Else
                        r(4) = Val(dr("New_Annal_D")) * HP_SH
                    End If
                End If
                ' Move_Annal_D days are added in full, without proration.
                r(4) += Val(dr("Move_Annal_D")) * HP_SH

                ' This is the service bonus: one extra day for 3 to under 5 years, two for 5 to
                ' under 7, and three for 7 or more.
                If Val(r(2) & "") >= 3 And Val(r(2) & "") < 5 Then
                    r(4) += HP_SH
                ElseIf Val(r(2) & "") >= 5 And Val(r(2) & "") < 7 Then
                    r(4) += (HP_SH * 2)
                ElseIf Val(r(2) & "") >= 7 Then
                    r(4) += (HP_SH * 3)
                End If
                ' i2 keeps the total entitlement in minutes for the balance below. For example,
                ' 3840 plus 90 moved minutes gives 3930, which formats as "8-1:30" at 480 minutes
                ' per day.
                i1 = Val("" & dr("Move_Annal_H") & "") * 60 + Val(dr("Move_Annal_M"))
                i2 = i1 + Val(r(4))
                i1 = i2
                r(4) = Val((i1 & "")) \ HP_SH
                i1 = i1 Mod HP_SH
                r(4) = r(4) & "-" & i1 \ 60 & ":" & i1 Mod 60

                Try
                    ds_Table.Tables("CKLSum").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                '--------ขาดงาน
                sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1  FRom TAP_ALLLEAVE Where PersonID=" & dr("personid") & " and  (TAP_ALLLEAVE.WorkDay BETWEEN '" & ConvertDate(DTStart(1)) & "' AND '" & ConvertDate(ccMStop.Value) & "'  OR  TAP_ALLLEAVE.Year_='" & DTStart(1).Year & "') "
                da_Table.GetDataset(ds_Table, sqlStr, "CKLSum", False)
                If ds_Table.Tables("CKLSum").Rows.Count > 0 Then
                    r(5) = (Val("" & ds_Table.Tables("CKLSum").Rows(0)("L1") & "")) + Val("" & ds_Table.Tables("CKLSum").Rows(0)("D1") & "")
                End If
                ' ckE keeps the raw used minutes before r(5) is turned into display text.
                ckE = Val("" & r(5) & "")
                i1 = ckE
                If (dr("TypeProcessSalary") & "") = "M" Then
                    r(5) = Val(r(5)) \ LoginTime.HP_M
                    i1 = i1 Mod LoginTime.HP_M
                    r(5) = r(5) & "-" & i1 \ 60 & ":" & i1 Mod 60
                Else
                    r(5) = Val(r(5)) \ LoginTime.HP_D
                    i1 = i1 Mod LoginTime.HP_D
                    r(5) = r(5) & "-" & i1 \ 60 & ":" & i1 Mod 60
                End If

                '--------------------------พิจารณาต่างของเงินเดือน
                ReDim vTime(2)

                ' The balance is entitlement minus used minutes, floored at zero before
                ' formatting.
                i3 = i2 - ckE

                In1 = 0
                i1 = i3
                If i1 <= 0 Then
                    i1 = 0
                End If
                r(7) = Val(i1 & "") \ HP_SH
                i1 = i1 Mod HP_SH
                r(7) = r(7) & "-" & i1 \ 60 & ":" & i1 Mod 60

                ' vTime was just reallocated, so element 0 is zero and r(6) always becomes
                ' "0-0:0".
                i1 = vTime(0)
                r(6) = Val(i1 & "") \ HP_SH
                i1 = i1 Mod HP_SH
                r(6) = r(6) & "-" & i1 \ 60 & ":" & i1 Mod 60

                cExecute = Nothing
                ' Each person is inserted and committed on a new connection. A failure part way
                ' through leaves earlier inserts, and all the deletes, already saved.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The parameters are positional (?), so the sqlParameter_Value calls must stay in
                ' the same order as the column list.
                cmdsqlStr = " INSERT INTO TAP_SUMMER (PersonID,Age_P,Day_P,Month_P,NewSummer,OldSummer,UserSumer,MoveSummer,TotalMoveSummer,TTotalMoveSummer ,CutL1,TotalSalaryPay) VALUES(?,?,?,?,?,?,?,?,?,?,?,?)  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", dr("PersonID"))
                cExecute.sqlParameter_Value("@p2", "DO", Format(Val(r(2)), CkDigi))
                cExecute.sqlParameter_Value("@p3", "I", Val(r(0)))
                ' Month_P stores the raw start month, not the shifted r(1).
                cExecute.sqlParameter_Value("@p4", "I", Month(CDate(dr("StartDate"))))
                cExecute.sqlParameter_Value("@p5", "F", Val(r(3)))
                cExecute.sqlParameter_Value("@p6", "NV", "" & r(4) & "")
                cExecute.sqlParameter_Value("@p7", "NV", "" & r(5) & "")
                cExecute.sqlParameter_Value("@p8", "NV", "" & r(6) & "")
                cExecute.sqlParameter_Value("@p9", "NV", "" & "")
                cExecute.sqlParameter_Value("@p10", "NV", "" & r(7) & "")
                cExecute.sqlParameter_Value("@p11", "NV", "" & "")
                cExecute.sqlParameter_Value("@p12", "F", 0)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing

                ' The counter advances only for people with a StartDate. For example, 3 of 12 done
                ' gives a bar value of 25.
                tim(1) += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((tim(1) / tim(0) * 100))
                    XtraProgressBar1.TextBegin = dr("NName") & "..."
                    XtraProgressBar1.BarPerformStep(False)
                End If
            End If

            ' DoEvents lets the progress bar repaint between people.
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub


End Class
