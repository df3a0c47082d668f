' Rebuilds annual-leave entitlement rows in TAP_SUMMER for the employees chosen on the form, using
' service-year bands held in the AGS/AGE start and end controls and the txN1–txN12 carry-over
' caps. It reads the start of the leave-usage window from company setup and selects matching
' people with their carried balances. It then deletes their existing TAP_SUMMER rows in one
' committed transaction, and computes and inserts one row per employee, each in its own
' transaction. All balances are worked in minutes, using a per-person working-day length, and are
' stored as "days-hours:minutes" text. Each query overwrites the shared sqlStr and refills a named
' table in ds_Table, so every fill must finish before the next query string is built.
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form
    Public Sub CalAGE_TorteRix()
        Dim P_Age(15), P_NEmp(2), P_UseHSum As String
        Dim P_Name As String


        Dim P_D, J As Integer
        Dim P_StopF() As Long
        Dim dr As DataRow
        Dim P_LeaveL1 As Double
        Dim P_s, y, x, P_Move, P_HCut As Integer
        Dim P_HCutLeave() As Integer
        Dim p_date(2) As Date
        Dim PSum As String
        ' The table may not exist on the first run, so any error from the clear is swallowed.
        Try
            ds_Table.Tables("N").Clear()
        Catch ex As Exception
        End Try
        Try
            ' p_date(1) becomes the lower bound of the WorkDay window for used leave further down.
            ' If the query throws, the window starts at Now(). If it returns no row, p_date(1)
            ' keeps the default Date value.
            sqlStr = "SELECT  SumLeave1  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            If ds_Table.Tables("N").Rows.Count > 0 Then
                p_date(1) = ds_Table.Tables("N").Rows(0).Item("SumLeave1")
            End If
        Catch ex As Exception
            p_date(1) = Now()
        End Try
        Try
            ds_Table.Tables("Age").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' If no radio button is checked, PSum stays Nothing, which concatenates as empty text, the
        ' same result as "All".
        If rdb_All.Checked = True Then PSum = ""
        If rdb_Cm1.Checked = True Then
            ' An empty group selection leaves before anything is deleted.
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' Group value 7 filters on LevelID and every other value filters on Cmb<n>ID. The
                ' bounds go through Val, so non-numeric text becomes 0.
                If mcc_SelectGroup.Value = 7 Then  'ระดับการทำงาน
                    PSum = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    PSum = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so the typed codes can sit inside SQL string literals.
            PSum = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' People flagged ck_SummerAuto are left out, as are people whose Year_Annal is later than
        ' the stop date's year. Rows are ordered by PersonCode, so processing and progress follow
        ' code order.
        sqlStr = "SELECT  PNT_Person.Salary, PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H, TAP_DataTime.New_Annal_M, TAP_DataTime.Move_Annal_D, TAP_DataTime.Move_Annal_H, TAP_DataTime.Move_Annal_M,PNT_Person.TypeProcessSalary,TAP_DataTime.ck_SummerAuto ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID, PNT_Person.Cmb4ID, PNT_Person.Cmb5ID,  PNT_Person.cmb6ID, PNT_Person.EmpTypeID, PNT_Person.LevelID , PNT_Person.PositionID  ,TAP_DataTime.HperUser  " _
            & LoginTime.sqlForm _
            & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID    " _
            & LoginTime.L_Wh & PSum & " and  ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null )  and  (TAP_DataTime.Year_Annal <= '" & ccMStop.Value.Year & "' or TAP_DataTime.Year_Annal is Null  )     "
        sqlStr = sqlStr & " Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Age", False)
        ' All deletions commit together before any calculation. If the loop below stops part way,
        ' the people after that point are left with no TAP_SUMMER row.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For Each dr In ds_Table.Tables("Age").Rows
            cmdsqlStr = "Delete From TAP_SUMMER  Where PersonID=" & dr("PersonID")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
        Next
        cExecute.Commit()
        ReDim P_StopF(2)
        ckTE()
        ' P_StopF(0) holds the number of selected people and P_StopF(1) the number inserted; both
        ' drive the progress bar.
        P_StopF(0) = 0 : P_StopF(1) = 0 : P_StopF(2) = 0
        XtraProgressBar1.BarValue = 0
        P_StopF(0) = ds_Table.Tables("Age").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        For Each dr In ds_Table.Tables("Age").Rows
            P_NEmp(1) = "0" : P_NEmp(2) = "0"
            P_Name = ""
            Try
                ' P_D is the working-day length in minutes, e.g. "8:30" gives 8*60+30 = 510. A
                ' value without a colon throws on h1(1) and falls into the Catch, which uses the
                ' same HP_M/HP_D fallback as an empty value.
                If dr("HperUser") & "" <> "" Then
                    Dim h1() As String = Split(dr("HperUser"), ":")
                    P_D = Val(h1(0)) * 60 + Val(h1(1))
                Else
                    If Trim(dr("TypeProcessSalary") & "") = "M" Then
                        P_D = LoginTime.HP_M
                    Else
                        P_D = LoginTime.HP_D
                    End If
                End If
            Catch xe As Exception
                If Trim(dr("TypeProcessSalary") & "") = "M" Then
                    P_D = LoginTime.HP_M
                Else
                    P_D = LoginTime.HP_D
                End If
            End Try
            ' CkShiftClass 1–9 picks which person column supplies IDClass before LoadDataClass
            ' runs. A failed assignment is swallowed, leaving IDClass unchanged.
            If CkShiftClass > 0 Then
                Try
                    Select Case CkShiftClass
                        Case 1
                            IDClass = dr("Cmb1ID")
                        Case 2
                            IDClass = dr("Cmb2ID")
                        Case 3
                            IDClass = dr("Cmb3ID")
                        Case 4
                            IDClass = dr("Cmb4ID")
                        Case 5
                            IDClass = dr("Cmb5ID")
                        Case 6
                            IDClass = dr("Cmb6ID")
                        Case 7
                            IDClass = dr("EmpTypeID")
                        Case 8
                            IDClass = dr("LevelID")
                        Case 9
                            IDClass = dr("PositionID")
                    End Select
                Catch ex As Exception
                End Try
                LoadDataClass()
            End If
            ' People skipped here get no new TAP_SUMMER row and are not counted in the progress.
            If (dr("StartDate") & "") = "" Then
                GoTo GoNext
            End If
            If RDStart.Checked = True Then
                ' DateDiff by year counts calendar-year boundaries, not anniversaries. A start of
                ' 31 Dec 2023 and a stop of 2 Jan 2024 give 1.
                P_Age(0) = DateDiff(DateInterval.Year, CDate(dr("StartDate")), ccMStop.Value.Date)
                P_Age(1) = 1
            Else
                If (dr("PassDate") & "") = "" Then
                    GoTo GoNext
                End If
                P_Age(0) = DateDiff(DateInterval.Year, CDate(dr("PassDate")), ccMStop.Value.Date)
                P_Age(1) = 1
            End If
            Try
                P_Age(2) = Int(P_Age(0)) 'หาคามแล้วมาทำจำนว
            Catch ex As Exception
                P_Age(2) = 0
            End Try
            J = 1
            P_Age(3) = 0

            ' The count is reduced by one to find the band of the previous service year. Each band
            ' is lower-inclusive and upper-exclusive, and the first match wins; with no match,
            ' P_Age(3) stays 0. Example: bands 0–1, 1–3, 3–5 with 3 years give a previous year of
            ' 2, which falls in the second band.
            P_Age(2) = P_Age(2) - 1
            P_Age(1) = 1
            If Val(P_Age(2)) >= Val(AGS(1 - J).text) And Val(P_Age(2)) < Val(AGE(1 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 1)
            ElseIf Val(P_Age(2)) >= Val(AGS(2 - J).text) And Val(P_Age(2)) < Val(AGE(2 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 2)
            ElseIf Val(P_Age(2)) >= Val(AGS(3 - J).text) And Val(P_Age(2)) < Val(AGE(3 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 3)
            ElseIf Val(P_Age(2)) >= Val(AGS(4 - J).text) And Val(P_Age(2)) < Val(AGE(4 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 4)
            ElseIf Val(P_Age(2)) >= Val(AGS(5 - J).text) And Val(P_Age(2)) < Val(AGE(5 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 5)
            ElseIf Val(P_Age(2)) >= Val(AGS(6 - J).text) And Val(P_Age(2)) < Val(AGE(6 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 6)
            ElseIf Val(P_Age(2)) >= Val(AGS(7 - J).text) And Val(P_Age(2)) < Val(AGE(7 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 7)
            ElseIf Val(P_Age(2)) >= Val(AGS(8 - J).text) And Val(P_Age(2)) < Val(AGE(8 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 8)
            ElseIf Val(P_Age(2)) >= Val(AGS(9 - J).text) And Val(P_Age(2)) < Val(AGE(9 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 9)
            ElseIf Val(P_Age(2)) >= Val(AGS(10 - J).text) And Val(P_Age(2)) < Val(AGE(10 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 10)
            ElseIf Val(P_Age(2)) >= Val(AGS(11 - J).text) And Val(P_Age(2)) < Val(AGE(11 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 11)
            ElseIf Val(P_Age(2)) >= Val(AGS(12 - J).text) And Val(P_Age(2)) < Val(AGE(12 - J).text) Then
                P_Age(3) = NewData(Val(P_Age(1)), 12)
            Else

            End If
            P_Move = 0
            ' This branch covers the first service year when PassDate falls in a different
            ' calendar year from StartDate. A start month of September or later adds
            ' NewData(month,1) to the entitlement. An earlier month turns that value, multiplied
            ' by P_D, into minutes that join the carried balance below.
            If P_Age(2) = 0 Then
                If (dr("PassDate") & "") <> "" AndAlso Year(dr("StartDate")) <> Year(dr("PassDate")) Then
                    If Month(CDate(dr("StartDate"))) >= 9 Then
                        P_Age(3) = Val(P_Age(3)) + Val(NewData(Val(Month(CDate(dr("StartDate")))), 1))
                    Else
                        P_Move = P_D * (Val(NewData(CInt(Val(Month(CDate(dr("StartDate"))))), 1)))
                    End If
                End If
            End If
            P_Age(13) = 0
            ' This restores the full year count, which is used by the exact band-start match, the
            ' carry-over cap and the Age_P column.
            P_Age(2) = P_Age(2) + 1
            P_Age(1) = 1
            ' P_Age(13) takes the value of the band whose start equals the current year count
            ' exactly. All twelve checks run, so the last matching band wins.
            If Val(P_Age(2)) = Val(AGS(1 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 1)
            End If
            If Val(P_Age(2)) = Val(AGS(2 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 2)
            End If
            If Val(P_Age(2)) = Val(AGS(3 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 3)
            End If
            If Val(P_Age(2)) = Val(AGS(4 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 4)
            End If
            If Val(P_Age(2)) = Val(AGS(5 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 5)
            End If
            If Val(P_Age(2)) = Val(AGS(6 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 6)
            End If
            If Val(P_Age(2)) = Val(AGS(7 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 7)
            End If
            If Val(P_Age(2)) = Val(AGS(8 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 8)
            End If
            If Val(P_Age(2)) = Val(AGS(9 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 9)
            End If
            If Val(P_Age(2)) = Val(AGS(10 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 10)
            End If
            If Val(P_Age(2)) = Val(AGS(11 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 11)
            End If
            If Val(P_Age(2)) = Val(AGS(12 - J).text) Then
                P_Age(13) = NewData(Val(P_Age(1)), 12)
            End If
            ' P_Age(14) is the increase from the previous band's value to the new band's value,
            ' floored at 0, and is stored as New_Annal_AVG. Example: 10 against 8 gives 2; 8
            ' against 10 gives 0.
            P_Age(14) = Val(P_Age(13) & "") - Val(P_Age(3) & "")
            If Val(P_Age(14) & "") < 0 Then
                P_Age(14) = "0"
            End If
            'end new Sum
            P_Age(4) = Val(dr("New_Annal_D") & "") + Val(dr("Move_Annal_D") & "")
            ' Carried hours and minutes from both the new and the moved columns are added, as
            ' minutes, on top of any first-year minutes.
            P_Move = P_Move + (Val(dr("New_Annal_H") & "") + Val(dr("Move_Annal_H") & "")) * 60 + (Val(dr("New_Annal_M") & "") + Val(dr("Move_Annal_M") & ""))
            ' P_s is the whole carried balance in minutes and is kept for the remaining-balance
            ' subtraction.
            P_s = P_Move + Val(P_Age(4) * P_D)
            P_s = P_Move + Val(P_Age(4) * P_D)
            ' The minutes are normalized into whole days plus a remainder. With P_D 480, 6 days
            ' and 10h30m, P_Move is 630, which gives 7 days and 150 minutes, shown as "7-2:30".
            ' Minutes are not zero-padded, so 5 minutes shows as ":5".
            P_Age(4) = Val(P_Age(4)) + (P_Move \ P_D)
            P_Move = P_Move Mod P_D
            P_Age(4) = P_Age(4) & "-" & P_Move \ 60 & ":" & P_Move Mod 60

            Try
                ds_Table.Tables("CKLSum").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            sqlStr = ""
            ' When TextBox2 has text, rows tagged with the window's Year_ also count, even when
            ' their WorkDay lies outside the date range.
            If TextBox2.Text <> "" Then
                sqlStr = "  OR  TAP_ALLLEAVE.Year_='" & p_date(1).Year & "'  "
            End If
            ' SUM without GROUP BY returns one row even when nothing matches. Its nulls become 0
            ' through Val(... & "").
            sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1  " _
          & "FRom TAP_ALLLEAVE Where PersonID=" & dr("personid") & " and  (TAP_ALLLEAVE.WorkDay BETWEEN '" & ConvertDate(p_date(1)) & "' AND '" & ConvertDate(ccMStop.Value) & "'  " & sqlStr & " ) "
            da_Table.GetDataset(ds_Table, sqlStr, "CKLSum", False)
            If ds_Table.Tables("CKLSum").Rows.Count > 0 Then
                P_Age(5) = Val(ds_Table.Tables("CKLSum").Rows(0).Item("L1") & "") + Val(ds_Table.Tables("CKLSum").Rows(0).Item("D1") & "")
            End If
            ' y keeps the used leave in raw minutes for the subtraction below, before P_Age(5) is
            ' reformatted as text.
            y = Val(P_Age(5) & "")
            P_Move = y
            P_Age(5) = Val(P_Age(5)) \ P_D
            P_Move = P_Move Mod P_D
            P_Age(5) = P_Age(5) & "-" & P_Move \ 60 & ":" & P_Move Mod 60

            x = 0
            J = 1

            ' The carry-over cap x comes from the txN box of the band for the current year count,
            ' converted to minutes. With no matching band, x is 0, which disables carry-over.
            If Val(P_Age(2)) >= Val(AGS(1 - J).text) And Val(P_Age(2)) < Val(AGE(1 - J).text) Then
                x = Val(txN1.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(2 - J).text) And Val(P_Age(2)) < Val(AGE(2 - J).text) Then
                x = Val(txN2.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(3 - J).text) And Val(P_Age(2)) < Val(AGE(3 - J).text) Then
                x = Val(txN3.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(4 - J).text) And Val(P_Age(2)) < Val(AGE(4 - J).text) Then
                x = Val(txN4.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(5 - J).text) And Val(P_Age(2)) < Val(AGE(5 - J).text) Then
                x = Val(txN5.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(6 - J).text) And Val(P_Age(2)) < Val(AGE(6 - J).text) Then
                x = Val(txN6.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(7 - J).text) And Val(P_Age(2)) < Val(AGE(7 - J).text) Then
                x = Val(txN7.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(8 - J).text) And Val(P_Age(2)) < Val(AGE(8 - J).text) Then
                x = Val(txN8.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(9 - J).text) And Val(P_Age(2)) < Val(AGE(9 - J).text) Then
                x = Val(txN9.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(10 - J).text) And Val(P_Age(2)) < Val(AGE(10 - J).text) Then
                x = Val(txN10.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(11 - J).text) And Val(P_Age(2)) < Val(AGE(11 - J).text) Then
                x = Val(txN11.Text & "") * P_D
            ElseIf Val(P_Age(2)) >= Val(AGS(12 - J).text) And Val(P_Age(2)) < Val(AGE(12 - J).text) Then
                x = Val(txN12.Text & "") * P_D
            Else

            End If

            ' ReDim zeroes both parts for each person, so the "no excess" branch leaves
            ' P_HCutLeave(1) at 0.
            ReDim P_HCutLeave(2)

            ' The remaining balance is the carried minutes minus the used minutes, and P_Age(7)
            ' shows it formatted.
            P_HCut = P_s - y
            P_LeaveL1 = 0
            P_Move = P_HCut
            P_Age(7) = Val(P_Move & "") \ P_D
            P_Move = P_Move Mod P_D
            P_Age(7) = P_Age(7) & "-" & P_Move \ 60 & ":" & P_Move Mod 60

            ' The remaining balance is split into a carried part, up to the cap, and an excess.
            ' Example: with x = 5*480 = 2400 and P_HCut = 3510, 2400 is carried and 1110 is
            ' excess; a remainder at or under the cap is carried whole.
            If P_HCut < 0 Or x = 0 Then
                P_HCutLeave(0) = 0
                P_HCutLeave(1) = 0
            Else
                If P_HCut > x Then
                    P_HCutLeave(0) = x
                    P_HCutLeave(1) = P_HCut - x
                Else
                    P_HCutLeave(0) = P_HCut
                End If
            End If

            P_Move = P_HCutLeave(0)
            P_Age(6) = Val(P_Move & "") \ P_D
            P_Move = P_Move Mod P_D
            P_Age(6) = P_Age(6) & "-" & P_Move \ 60 & ":" & P_Move Mod 60
            ' Each person's insert commits on its own, so rows already inserted stay if a later
            ' person fails.
            cExecute = Nothing
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_SUMMER (PersonID,Age_P,Day_P,Month_P,NewSummer,OldSummer,UserSumer,MoveSummer,TotalMoveSummer,TTotalMoveSummer,CutL1,TotalSalaryPay,Memo_,TmpData1,TmpData2,New_Annal_AVG) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            cExecute.sqlParameter_Value("@p1", "NM", dr("PersonID"))
            ' Age_P and Day_P both end up holding the same whole-year count, because P_Age(2) was
            ' reduced and then restored.
            cExecute.sqlParameter_Value("@p2", "DO", Val(P_Age(2)))
            cExecute.sqlParameter_Value("@p3", "I", Val(P_Age(0)))
            If RDStart.Checked Then
                cExecute.sqlParameter_Value("@p4", "I", Month(CDate(dr("StartDate"))))
            Else
                cExecute.sqlParameter_Value("@p4", "I", Month(CDate(dr("PassDate"))))
            End If
            cExecute.sqlParameter_Value("@p5", "F", Val(P_Age(3)))
            cExecute.sqlParameter_Value("@p6", "NV", P_Age(4) & "")
            cExecute.sqlParameter_Value("@p7", "NV", P_Age(5) & "")
            cExecute.sqlParameter_Value("@p8", "NV", P_Age(6) & "")
            ' TotalMoveSummer receives the excess as raw minutes, unlike the formatted text in the
            ' other balance columns.
            cExecute.sqlParameter_Value("@p9", "NV", P_HCutLeave(1) & "")
            cExecute.sqlParameter_Value("@p10", "NV", P_Age(7) & "")
            ' CutL1, TotalSalaryPay, Memo_, TmpData1 and TmpData2 receive values that this method
            ' never computes: P_UseHSum is never assigned, P_LeaveL1 stays 0 and P_NEmp stays "0".
            cExecute.sqlParameter_Value("@p11", "NV", P_UseHSum & "")
            cExecute.sqlParameter_Value("@p12", "F", Format(P_LeaveL1, CkDigi))
            cExecute.sqlParameter_Value("@p13", "NV", P_Name)
            cExecute.sqlParameter_Value("@p14", "NV", P_NEmp(1))
            cExecute.sqlParameter_Value("@p15", "NV", P_NEmp(2))
            cExecute.sqlParameter_Value("@p16", "F", Val(P_Age(14) & ""))

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
            cExecute = Nothing
            P_StopF(1) = P_StopF(1) + 1
            ' Progress is the share of inserted people. Skipped people are never counted, so the
            ' bar can stop short of 100.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((P_StopF(1) / P_StopF(0)) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If
GoNext:
            ' DoEvents lets the form repaint between people. Skipped people jump straight here.
            Application.DoEvents()
        Next
        MessageBox.Show(ModulClass.TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False


        ' The form's option data is reloaded after the run finishes.
        Load_DataOption()
    End Sub

End Class
