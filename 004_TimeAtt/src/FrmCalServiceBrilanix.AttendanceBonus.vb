' Computes an attendance bonus for one person over the C1 to C2 date range. CalServerM takes a
' base amount from TAM_BrilanixService, then queries TAM_TimeDay, TimeInOut, TAP_ObmevikHoliday,
' TMP_Service and TAP_BrilanixDeducService, and subtracts a deduction for each leave, absence,
' lateness or early-leaving case it finds. Rates come from form text boxes read through Val, so a
' blank or non-numeric box counts as zero. Every query shares the form's ds_Table, da_Table and
' sqlStr, and most refill the one scratch table CHoliday, so each result must be read before the
' next query runs. Salary type M takes the monthly branch with M-suffixed rates; any other type
' takes the daily branch with D-suffixed rates, which can jump into the monthly branch.
Partial Public Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns the attendance bonus for the person in dr over C1 to C2. It starts from the
    ''' TAM_BrilanixService row that matches Age and subtracts each deduction in turn. tStrCk
    ''' collects one ",code=count(amount)" entry per deduction taken. Amounts in the text are
    ''' floored with Int, while ST keeps the fractions.
    ''' </summary>
    Public Function CalServerM(ByVal Age As Double, ByVal dr As DataRow) As Double
        ' Holds the leftover counts that did not make a full group of three in the 1–10 and 11–60
        ' bands (slots 1 and 2), plus the whole 61–120 count (slot 3). Slot 0 is never used. The
        ' values arrive from Double KLate entries and are converted to Integer on assignment.
        Dim KSE_Service() As Integer = New Integer(3) {}
        ' The running bonus. It stays 0 when Age is negative or the daily base amount is zero, and
        ' the method then returns 0.
        Dim ST As Double = 0
        Dim dr1 As DataRow
        ' MHP is multiplied by summed lateness values and MHM by absence counts. Only the monthly
        ' branch sets MHM, so it keeps its initial 0 on the daily path.
        Dim MHP As Double
        Dim MHM As Double
        ' Holds each deduction amount before it is subtracted from ST. In the txtCO, txtCX, txtFA,
        ' txtST, txtSN and TXTSD blocks it first briefly holds a leave column number that is
        ' spliced into the SQL.
        Dim Ck As Double
        ' Only slots 1 and 2 are used. Slot 1 counts days below the hour threshold (half days) and
        ' slot 2 counts full days. Slot 2 is later reused for the combined day count shown in
        ' tStrCk.
        Dim CH(3) As Double
        ' Cleared on every call, so after the call tStrCk describes only the person just computed.
        tStrCk = ""
        ' A negative Age skips every query and deduction, leaving ST at 0 and tStrCk empty.
        If Age < 0 Then
        Else
            Dim dv As DataView = New DataView
            dv = New DataView(ds_Table.Tables("TAM_BrilanixService"))
            ' Age is joined into the filter as text, so only a Month_ exactly equal to it is
            ' matched. A fractional Age such as 12.5 matches only a row holding 12.5.
            dv.RowFilter = "Month_ =" & Age
            ' When no row has Month_ exactly equal to Age, the row with the largest Month_ is
            ' used. Fractional ages, ages between table rows and ages below the smallest row all
            ' get that top row. An empty TAM_BrilanixService table makes dv(0) throw.
            If dv.Count > 0 Then
            Else
                dv = New DataView(ds_Table.Tables("TAM_BrilanixService"))
                dv.Sort = " Month_ Desc "
            End If

            ' Only the exact value "M" selects the monthly branch. Every other salary type goes to
            ' the daily branch in the Else part.
            If dr("TypeProcessSalary") = "M" Then
                ' The monthly base comes from Service_MoneyM of the chosen row. The daily branch
                ' reads Service_MoneyD instead.
                ST = Val(dv(0).Item("Service_MoneyM") & "")
                ' Worked values: Salary 30000 and txtDM 30 give MHM = 1000. With HP_M at 8, MHP =
                ' 125. Double division does not throw, so a zero txtDM or HP_M yields Infinity or
                ' NaN, which then flows into every deduction that uses these values.
                MHP = Val(dr("Salary") & "") / Val(txtDM.Text & "") / LoginTime.HP_M
                MHM = Val(dr("Salary") & "") / Val(txtDM.Text & "")

0:
                ' Label 0 just above is also where the daily branch jumps when its base is 1000 or
                ' more. That entry skips the two assignments above, so the monthly deductions then
                ' run with MHP = Salary / HP_D and MHM = 0.
                If Val(txtSeckTel.Text & "") > 0 Then
                    Try
                        ' If CHoliday does not exist yet in ds_Table, Tables returns Nothing and
                        ' Clear throws. The empty Catch swallows that, and Reset is skipped for
                        ' that pass. The same guarded clear appears before every reload below.
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try

                    ' The number typed in txtSeckTel picks the leave columns. For example, 3 makes
                    ' the query read LeaveI3 and LeaveD3. It returns one row per day in the
                    ' inclusive date range on which either column is above zero, with SL holding
                    ' their sum.
                    sqlStr = " SELECT " & _
                           " (TAM_TimeDay.LeaveI" & Val(txtSeckTel.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtSeckTel.Text & "") & " ) as SL " & _
                           " FROM  TAM_TimeDay " & _
                           "   WHERE  (TAM_TimeDay.LeaveI" & Val(txtSeckTel.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtSeckTel.Text & "") & ">0  " & _
                           "  ) " & _
                           " and   TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)

                    CH(1) = 0
                    CH(2) = 0
                    For Each dr1 In ds_Table.Tables("CHoliday").Rows
                        ' A day whose summed leave SL is below LoginTime.HP_M counts as a half
                        ' day. Otherwise it counts as a full day.
                        If Val(dr1.Item("SL") & "") < LoginTime.HP_M Then
                            CH(1) = CH(1) + 1
                        Else
                            CH(2) = CH(2) + 1
                        End If
                    Next
                    ' Full days cost the whole TXT1MT rate and half days half of it. Example with
                    ' HP_M 8 and TXT1MT 100: SL values 8, 4 and 8 give two full days and one half
                    ' day, so Ck = 200 + 50 = 250.
                    Ck = Val(TXT1MT.Text & "") * CH(2)
                    Ck = Ck + Val(TXT1MT.Text & "") / 2 * CH(1)
                    ' This turns the full-day count into the count shown in the text. In the
                    ' example, 2 + 1/2 = 2.5, so the entry reads ",ST=2.5(250)".
                    CH(2) = CH(2) + CH(1) / 2
                    ST = ST - Ck
                    If CH(2) > 0 Then
                        ' The txtST block further down writes the same ST code. When both boxes
                        ' are set, tStrCk can contain two ST entries.
                        tStrCk += ",ST=" & CH(2) & "(" & Int(Ck) & ")"

                    End If

                End If

                ' Same half/full-day pattern, with the leave number from txtSeckNo and the rate
                ' from TXT1ML, recorded under SN.
                If Val(txtSeckNo.Text & "") > 0 Then
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  " & _
                      " (TAM_TimeDay.LeaveI" & Val(txtSeckNo.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtSeckNo.Text & "") & " ) as SL   " & _
                      " FROM  TAM_TimeDay " & _
                      "   WHERE    (TAM_TimeDay.LeaveI" & Val(txtSeckNo.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtSeckNo.Text & "") & ">0  " & _
                      "  ) " & _
                      " and   TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)

                    CH(1) = 0
                    CH(2) = 0
                    For Each dr1 In ds_Table.Tables("CHoliday").Rows
                        If Val(dr1.Item("SL") & "") < LoginTime.HP_M Then
                            CH(1) = CH(1) + 1
                        Else
                            CH(2) = CH(2) + 1
                        End If
                    Next
                    ' As above, a full day costs TXT1ML and a half day costs half of it.
                    Ck = Val(TXT1ML.Text & "") * CH(2)
                    Ck = Ck + Val(TXT1ML.Text & "") / 2 * CH(1)
                    CH(2) = CH(2) + CH(1) / 2
                    ST = ST - Ck
                    If CH(2) > 0 Then
                        tStrCk += ",SN=" & CH(2) & "(" & Int(Ck) & ")"
                    End If

                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Fetches the days with leave of the txtABT column number and hands them to ckAB.
                ' The ck_ABTtel_N and ck_ABTtel_H values used further down are whatever they hold
                ' after ckAB returns.
                sqlStr = " SELECT  TAM_TimeDay.WorkDay ,(TAM_TimeDay.LeaveI" & Val(txtABT.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtABT.Text & "") & " ) as SL  " & _
                     " FROM  TAM_TimeDay " & _
                     "   WHERE   (TAM_TimeDay.LeaveI" & Val(txtABT.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtABT.Text & "") & ">0  " & _
                     "  ) " & _
                     " and   TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ckAB(ds_Table)

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Same query for the txtABNoT column number, passed to ckABno. The ck_ABnoTel_N
                ' and ck_ABnoTel_H values used below are read after ckABno returns.
                sqlStr = " SELECT   TAM_TimeDay.WorkDay , (TAM_TimeDay.LeaveI" & Val(txtABNoT.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtABNoT.Text & "") & "     ) as SL " & _
                  " FROM  TAM_TimeDay " & _
                  "   WHERE    (TAM_TimeDay.LeaveI" & Val(txtABNoT.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtABNoT.Text & "") & ">0  " & _
                  "  ) " & _
                  " and   TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ckABno(ds_Table)

                Try
                    ' Days with C_DayAbs_D above zero are loaded into a separate table "A" rather
                    ' than CHoliday, and ckAB_no receives the whole dataset. The daily branch runs
                    ' neither this query nor ckAB_no.
                    ds_Table.Tables("A").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  TAM_TimeDay.WorkDay  , TAM_TimeDay.C_DayAbs_D " & _
                        " FROM  TAM_TimeDay " & _
                        "   WHERE  TAM_TimeDay.C_DayAbs_D > 0" & _
                        " and TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "A", False)
                ckAB_no(ds_Table)
                ' Sized by the ReDim further down to slots 0–5. Only slot 1 (occurrence count) and
                ' slot 2 (summed lateness value) are used.
                Dim KLate() As Double
                'ครั้ง
                Ck = Val(TXT2MT.Text) * ck_ABTtel_N + MHM * ck_ABTtel_N
                ' Each ck_ABTtel_N count costs TXT2MT plus one MHM. For example, 2 counts with
                ' TXT2MT 100 and MHM 1000 remove 2200.
                ST = ST - Ck
                If ck_ABTtel_N > 0 Then
                    tStrCk += ",AT=" & ck_ABTtel_N & "(" & Int(Ck) & ")"
                End If
                ' Each ck_ABnoTel_N count costs TXT2ML plus one MHM, written under AN.
                Ck = Val(TXT2ML.Text) * ck_ABnoTel_N + MHM * ck_ABnoTel_N
                ST = ST - Ck
                If ck_ABnoTel_N > 0 Then
                    tStrCk += ",AN=" & ck_ABnoTel_N & "(" & Int(Ck) & ")"
                End If
                ' Each ck_ABTtel_H count costs TXT3MT plus one MHM, written under ATH.
                Ck = Val(TXT3MT.Text) * ck_ABTtel_H + MHM * ck_ABTtel_H
                ST = ST - Ck
                If ck_ABTtel_H > 0 Then
                    tStrCk += ",ATH=" & ck_ABTtel_H & "(" & Int(Ck) & ")"
                End If
                ' Each ck_ABnoTel_H count costs TXT3ML plus two MHM. For example, 1 count with
                ' TXT3ML 100 and MHM 1000 removes 2100.
                Ck = Val(TXT3ML.Text) * ck_ABnoTel_H + MHM * ck_ABnoTel_H * 2
                ST = ST - Ck
                If ck_ABnoTel_H > 0 Then
                    tStrCk += ",ANH=" & ck_ABnoTel_H & "(" & Int(Ck) & ")"
                End If
                ' The four counts are pooled, and each complete group of three costs TXT10M once,
                ' on top of the per-count amounts above. For example, counts 2, 1, 0 and 4 total
                ' 7. Integer division gives 7 \ 3 = 2 charges, yet the text records 7 as the
                ' count.
                If ck_ABTtel_N + ck_ABnoTel_N + ck_ABTtel_H + ck_ABnoTel_H >= 3 Then
                    Ck = Val(TXT10M.Text & "") * ((ck_ABTtel_N + ck_ABnoTel_N + ck_ABTtel_H + ck_ABnoTel_H) \ 3)
                    ST = ST - Ck
                    tStrCk += ",10=" & (ck_ABTtel_N + ck_ABnoTel_N + ck_ABTtel_H + ck_ABnoTel_H) & "(" & Int(Ck) & ")"
                End If


                ' Same half/full-day pattern for the txtBisiness leave column, charged at
                ' txtBisinessB and recorded under its own code.
                If Val(txtBisiness.Text & "") > 0 Then
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT " & _
                            " (TAM_TimeDay.LeaveI" & Val(txtBisiness.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtBisiness.Text & "") & "   ) as SL  " & _
                            " FROM  TAM_TimeDay " & _
                            "   WHERE  (TAM_TimeDay.LeaveI" & Val(txtBisiness.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtBisiness.Text & "") & ">0  " & _
                            ")  and              TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)

                    CH(1) = 0
                    CH(2) = 0
                    For Each dr1 In ds_Table.Tables("CHoliday").Rows
                        If Val(dr1.Item("SL") & "") < LoginTime.HP_M Then
                            CH(1) = CH(1) + 1
                        Else
                            CH(2) = CH(2) + 1
                        End If
                    Next
                    Ck = Val(txtBisinessB.Text & "") * CH(2)
                    Ck = Ck + Val(txtBisinessB.Text & "") / 2 * CH(1)
                    CH(2) = CH(2) + CH(1) / 2
                    ST = ST - Ck
                    If CH(2) > 0 Then
                        tStrCk += ",กิจ=" & CH(2) & "(" & Int(Ck) & ")"

                    End If

                End If
                ' ReDim creates a fresh zeroed array. The three leftover slots are reset before
                ' the band queries fill them.
                ReDim KLate(5)
                KSE_Service(1) = 0
                KSE_Service(2) = 0
                KSE_Service(3) = 0
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' First lateness band, 1 to 10: a row matches if Late_TimeIn or Late_TimeIn_Break
                ' is in range. C counts the non-null Late_TimeIn values of those rows, and L is
                ' not used here. An aggregate with no GROUP BY returns exactly one row, so Rows(0)
                ' exists even with no matches. A NULL aggregate becomes "" through & "" and then 0
                ' through Val.
                sqlStr = " SELECT   sum(TAM_TimeDay.Late_TimeIn_Cut) + sum(TAM_TimeDay.Late_TimeIn_Break) as L , Count( TAM_TimeDay.Late_TimeIn) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE   ((TAM_TimeDay.Late_TimeIn  BETWEEN   1  and  10 ) or (TAM_TimeDay.Late_TimeIn_Break  BETWEEN   1  and  10 )) and " & _
                        "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Adds the early-leaving rows whose Beforce_TimeOut_Break or Beforce_TimeOut_Cut
                ' is in 1 to 10, counted on C_Beforce. A day that matches both queries is counted
                ' twice.
                sqlStr = " SELECT   sum( TAM_TimeDay.Beforce_TimeOut_Break)+ sum( TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                            " FROM  TAM_TimeDay " & _
                            "   WHERE   ( (TAM_TimeDay.Beforce_TimeOut_Break BETWEEN  1  and  10 )  Or (TAM_TimeDay.Beforce_TimeOut_Cut  BETWEEN   1  and  10 )) and " & _
                            "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")

                'ครั้ง
                If KLate(1) >= 3 Then
                    ' Each full group of three costs TXT4M once. For example, 7 occurrences give 7
                    ' \ 3 = 2 charges, the text reads ",4=7(...)", and the remainder 7 − 6 = 1
                    ' goes to KSE_Service(1). Below three, nothing is charged and the whole count
                    ' is carried.
                    Ck = Val(TXT4M.Text) * (KLate(1) \ 3)
                    ST = ST - Ck
                    tStrCk += ",4=" & KLate(1) & "(" & Int(Ck) & ")"
                    KSE_Service(1) = KLate(1) - (KLate(1) \ 3) * 3
                Else
                    KSE_Service(1) = KLate(1)
                End If


                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Second band, 11 to 60. KLate(1) is overwritten here, since the first band's
                ' remainder is already saved. KLate(2) now collects the summed lateness values
                ' from the L column.
                sqlStr = " SELECT  sum( TAM_TimeDay.Late_TimeIn_Break)+ sum( TAM_TimeDay.Late_TimeIn_Cut) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE (  (TAM_TimeDay.Late_TimeIn_Break  BETWEEN   11 and 60) or (TAM_TimeDay.Late_TimeIn  BETWEEN   11 and 60)) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")


                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT   sum( TAM_TimeDay.Beforce_TimeOut_Break )+  sum( TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE   ( (TAM_TimeDay.Beforce_TimeOut_Break  BETWEEN   11  and  60 )  or  (TAM_TimeDay.Beforce_TimeOut_Cut  BETWEEN   11  and  60 )) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = KLate(2) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                ' Same grouping in threes at the TXT5M rate, with the remainder kept in
                ' KSE_Service(2).
                If KLate(1) >= 3 Then
                    Ck = Val(TXT5M.Text) * (KLate(1) \ 3)
                    ST = ST - Ck
                    tStrCk += ",5=" & KLate(1) & "(" & Int(Ck) & ")"
                    KSE_Service(2) = KLate(1) - (KLate(1) \ 3) * 3
                Else
                    KSE_Service(2) = KLate(1)

                End If

                ' Separately from the grouping, every unit of the summed value costs MHP. For
                ' example, L = 45 with MHP = 125 removes 5625 under code 5.1.
                If KLate(2) > 0 Then
                    Ck = MHP * KLate(2)
                    ST = ST - Ck
                    tStrCk += ",5.1=" & KLate(2) & "(" & Int(Ck) & ")"
                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Third band, 61 to 120, counted and summed the same way as the second.
                sqlStr = " SELECT   sum( TAM_TimeDay.Late_TimeIn_Break)+  sum( TAM_TimeDay.Late_TimeIn_Cut ) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                          " FROM  TAM_TimeDay " & _
                          "   WHERE   ((TAM_TimeDay.Late_TimeIn_Break  BETWEEN   61 and 120)   or  (TAM_TimeDay.Late_TimeIn  BETWEEN   61 and 120)) and " & _
                          "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT    sum( TAM_TimeDay.Beforce_TimeOut_Break) +  sum(TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                             " FROM  TAM_TimeDay " & _
                             "   WHERE   ( (TAM_TimeDay.Beforce_TimeOut_Break  BETWEEN  61 and 120 ) or  (TAM_TimeDay.Beforce_TimeOut_Cut  BETWEEN  61 and 120 )) and " & _
                             "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = KLate(2) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                ' No grouping here: every occurrence costs TXT6M, and every unit of the summed
                ' value costs MHP. The text holds both figures as count-sum.
                Ck = Val(TXT6M.Text) * (KLate(1)) + MHP * (KLate(2))
                ST = ST - Ck
                If KLate(1) + KLate(2) > 0 Then
                    tStrCk += ",6=" & KLate(1) & "-" & KLate(2) & "(" & Int(Ck) & ")"
                End If

                ' Leftover counts from the first two bands and the full third-band count are
                ' pooled, and a total of three or more triggers one extra charge. For example,
                ' leftovers 2 and 1 plus 0 give 3, and since 2 > 1 the charge is TXT4M. Equal
                ' leftovers pick TXT5M. A larger total still adds only one charge.
                KSE_Service(3) = KLate(1)
                If KSE_Service(1) + KSE_Service(2) + KSE_Service(3) >= 3 Then
                    If KSE_Service(1) > KSE_Service(2) Then
                        Ck = Val(TXT4M.Text)
                        ST = ST - Ck
                        tStrCk += ",4เพิ่ม=(" & Int(Ck) & ")"
                    Else
                        Ck = Val(TXT5M.Text)
                        ST = ST - Ck
                        tStrCk += ",5เพิ่ม=(" & Int(Ck) & ")"

                    End If
                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Fourth band, 121 and above, on Late_TimeIn or Late_TimeIn_Break. Only the count
                ' C is used; L is fetched but ignored.
                sqlStr = " SELECT   sum( TAM_TimeDay.Late_TimeIn_Break)+ sum( TAM_TimeDay.Late_TimeIn_Cut ) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                      " FROM  TAM_TimeDay " & _
                      "   WHERE   ( (TAM_TimeDay.Late_TimeIn_Break >=121)   or  (TAM_TimeDay.Late_TimeIn  >=121) ) and " & _
                      "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT   sum( TAM_TimeDay.Beforce_TimeOut_Break)+ sum( TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE  ( (TAM_TimeDay.Beforce_TimeOut_Break  >=121 ) or  (TAM_TimeDay.Beforce_TimeOut_Cut  >=121 )) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                ' Each occurrence costs TXT7M plus half of Salary / txtDM. For example, Salary
                ' 30000 and txtDM 30 add 500 per occurrence on top of the rate.
                Ck = Val(TXT7M.Text) * (KLate(1)) + Val(dr("Salary") & "") / Val(txtDM.Text & "") / 2 * (KLate(1))
                ST = ST - Ck
                If KLate(1) > 0 Then
                    tStrCk += ",7=" & KLate(1) & "(" & Int(Ck) & ")"
                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Lists TimeInOut records not flagged deleted whose ID_SInOut equals the
                ' TXTMachine number, joined to PNT_Person to select this person. DISTINCT on DateI
                ' and ID_SInOut makes repeated records with the same DateI count once. This is not
                ' an aggregate, so no matches means zero rows.
                sqlStr = "SELECT DISTINCT TimeInOut.DateI, TimeInOut.ID_SInOut FROM   PNT_Person INNER JOIN  TimeInOut ON PNT_Person.PersonID = TimeInOut.PersonID " & _
                       "   WHERE      TimeInOut.StatusDel=0 and " & _
                       "  TimeInOut.ID_SInOut = " & Val(TXTMachine.Text) & _
                       "  and   TimeInOut.DateI  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  PNT_Person.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ' Each distinct row costs TXT8M. Rows.Count is an Integer that Val simply passes
                ' through.
                Ck = Val(TXT8M.Text) * Val(ds_Table.Tables("CHoliday").Rows.Count & "")
                ST = ST - Ck
                If Val(ds_Table.Tables("CHoliday").Rows.Count & "") > 0 Then
                    tStrCk += ",8=" & Val(ds_Table.Tables("CHoliday").Rows.Count & "") & "(" & Int(Ck) & ")"

                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Every TAP_ObmevikHoliday row whose DateToObmevik falls in the period costs txt9M.
                sqlStr = "  SELECT   COUNT(PersonID) AS CT" & _
                 "   FROM TAP_ObmevikHoliday " & _
                   "   WHERE   DateToObmevik BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ' COUNT returns one row even with no matches, so Rows(0) exists and CT is 0 in
                ' that case.
                Ck = Val(txt9M.Text) * Val(ds_Table.Tables("CHoliday").Rows(0).Item("CT") & "")
                ST = ST - Ck
                If Val(ds_Table.Tables("CHoliday").Rows(0).Item("CT") & "") > 0 Then
                    tStrCk += ",9=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("CT") & "") & "(" & Int(Ck) & ")"
                End If


                ' txtCO holds a leave column number, for example 5 for LeaveI5 and LeaveD5. Ck
                ' carries that number into the SQL and is then overwritten with the amount. Each
                ' matching day costs MCO.
                If Val(txtCO.Text & "") > 0 Then
                    Ck = Val(txtCO.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                            " FROM  TAM_TimeDay " & _
                            "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                            " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    Ck = Val(MCO.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",CO=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If


                ' Same day-count pattern for the txtCX column number, charged at MCX under Cx.
                If Val(txtCX.Text & "") > 0 Then
                    Ck = Val(txtCX.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                          " FROM  TAM_TimeDay " & _
                          "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                          " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    Ck = Val(MCX.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",Cx=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If

                ' Here the leave values are summed, not counted, and divided by HP_M before the
                ' MFA rate applies. For example, a sum of 12 with HP_M 8 gives 1.5 × MFA. The
                ' quotient is written under FG, formatted with CkDigi.
                If Val(txtFA.Text & "") > 0 Then
                    Ck = Val(txtFA.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  sum(TAM_TimeDay.LeaveI" & (Ck) & " + TAM_TimeDay.LeaveD" & (Ck) & ") as C  " & _
                    " FROM  TAM_TimeDay " & _
                    "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                    " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    Ck = Val(MFA.Text & "") * (Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") / LoginTime.HP_M)
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",FG=" & Format(Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") / LoginTime.HP_M, CkDigi) & "(" & Int(Ck) & ")"
                    End If
                End If

                ' Day count for the txtST column number, charged at MSN and written under ST.
                If Val(txtST.Text & "") > 0 Then
                    Ck = Val(txtST.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                          " FROM  TAM_TimeDay " & _
                          "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                          " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    Ck = Val(MSN.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",ST=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If

                ' Day count for the txtSN column number, charged at MSN and written under SN.
                If Val(txtSN.Text & "") > 0 Then
                    Ck = Val(txtSN.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                         " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    Ck = Val(MSN.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",SN=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If
                ' Day count for the TXTSD column number, charged at MSD and written under SD.
                If Val(TXTSD.Text & "") > 0 Then
                    Ck = Val(TXTSD.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                         " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    Ck = Val(MSD.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",SD=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If
                End If


                Try
                    ds_Table.Tables("SumOldMoney").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Looks up this person's TMP_Service row for the year of CmdoldY and the month
                ' number in cmdOldM. Only the first row is read, and it uses its own table,
                ' SumOldMoney.
                sqlStr = "  SELECT Money_Service " & _
                " FROM  TMP_Service " & _
                 "   WHERE   Y_Service =" & CmdoldY.Value.Year & _
                "    and   M_Service  =" & Val(cmdOldM.Text & "") & _
                "  and    PersonID  = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "SumOldMoney", False)
                If ds_Table.Tables("SumOldMoney").Rows.Count > 0 Then
                    ' Only a negative stored amount is applied. Adding it lowers ST; for example,
                    ' −300 reduces ST by 300. Zero or positive amounts are ignored. The amount
                    ' goes into the text without Int, so fractions stay visible.
                    If Val(ds_Table.Tables("SumOldMoney").Rows(0).Item("Money_Service") & "") < 0 Then
                        Ck = Val(ds_Table.Tables("SumOldMoney").Rows(0).Item("Money_Service") & "")
                        ST = ST + Ck
                        tStrCk += ",ได้อื่นๆ=" & Ck
                    End If
                End If

            Else
                'DAY
                ST = Val(dv(0).Item("Service_MoneyD") & "")
                ' Daily rate: MHP is salary over LoginTime.HP_D alone, with no txtDM divisor. MHM
                ' is not set on this path.
                MHP = Val(dr("Salary") & "") / LoginTime.HP_D

                ' A daily base of 1000 or more jumps to label 0 and runs every monthly deduction
                ' with the M rates, starting from this Service_MoneyD amount.
                If ST >= 1000 Then GoTo 0
                ' A zero daily base jumps straight to the return at label 11. The result is 0 with
                ' an empty tStrCk, and the TAP_BrilanixDeducService deduction is skipped too.
                If ST = 0 Then
                    GoTo 11
                End If

                If Val(txtSeckTel.Text & "") > 0 Then
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  " & _
                       " (TAM_TimeDay.LeaveI" & Val(txtSeckTel.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtSeckTel.Text & "") & "  ) as SL  " & _
                       " FROM  TAM_TimeDay " & _
                       "   WHERE         (TAM_TimeDay.LeaveI" & Val(txtSeckTel.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtSeckTel.Text & "") & ">0  " & _
                       "  ) " & _
                       " and              TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)

                    CH(1) = 0
                    CH(2) = 0
                    For Each dr1 In ds_Table.Tables("CHoliday").Rows
                        ' The half-day threshold on this path is LoginTime.HP_D.
                        If Val(dr1.Item("SL") & "") < LoginTime.HP_D Then
                            CH(1) = CH(1) + 1
                        Else
                            CH(2) = CH(2) + 1
                        End If
                    Next
                    ' Full days cost TXT1DT and half days half of it. The count shown adds half
                    ' days as 0.5, as in the monthly branch.
                    Ck = Val(TXT1DT.Text & "") * CH(2)
                    Ck = Ck + Val(TXT1DT.Text & "") / 2 * CH(1)
                    CH(2) = CH(2) + CH(1) / 2
                    ST = ST - Ck
                    If CH(2) > 0 Then
                        tStrCk += ",ST=" & CH(2) & "(" & Int(Ck) & ")"

                    End If

                End If

                ' Same pattern for txtSeckNo at the TXT1DL rate.
                If Val(txtSeckNo.Text & "") > 0 Then
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT " & _
                      " (TAM_TimeDay.LeaveI" & Val(txtSeckNo.Text & "") & " + TAM_TimeDay.LeaveD" & Val(txtSeckNo.Text & "") & " )as SL" & _
                      " FROM  TAM_TimeDay " & _
                      "   WHERE (TAM_TimeDay.LeaveI" & Val(txtSeckNo.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtSeckNo.Text & "") & ">0 " & _
                      ")  and              TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)

                    CH(1) = 0
                    CH(2) = 0
                    For Each dr1 In ds_Table.Tables("CHoliday").Rows
                        If Val(dr1.Item("SL") & "") < LoginTime.HP_D Then
                            CH(1) = CH(1) + 1
                        Else
                            CH(2) = CH(2) + 1
                        End If
                    Next
                    Ck = Val(TXT1DL.Text & "") * CH(2)
                    Ck = Ck + Val(TXT1DL.Text & "") / 2 * CH(1)
                    CH(2) = CH(2) + CH(1) / 2
                    ST = ST - Ck
                    If CH(2) > 0 Then
                        tStrCk += ",SN=" & CH(2) & "(" & Int(Ck) & ")"

                    End If

                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Only WorkDay is selected here, with no SL column, before the rows go to ckAB.
                sqlStr = " SELECT   TAM_TimeDay.WorkDay  " & _
                     " FROM  TAM_TimeDay " & _
                     "   WHERE         (TAM_TimeDay.LeaveI" & Val(txtABT.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtABT.Text & "") & ">0  " & _
                     "  ) " & _
                     " and   TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ckAB(ds_Table)

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT   TAM_TimeDay.WorkDay  " & _
                 " FROM  TAM_TimeDay " & _
                 "   WHERE         (TAM_TimeDay.LeaveI" & Val(txtABNoT.Text & "") & ">0 or TAM_TimeDay.LeaveD" & Val(txtABNoT.Text & "") & ">0  " & _
                 "  ) " & _
                 " and   TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ckABno(ds_Table)
                Dim KLate() As Double

                ' Zeroing ck_ABTtel_H makes the ATH deduction below always 0, and its text is
                ' never written on this path.
                ck_ABTtel_H = 0
                ' On this path each count costs only the text-box rate, with no salary-based part
                ' and no group-of-three rule. For example, 2 counts at TXT2DT 100 remove 200.
                Ck = Val(TXT2DT.Text) * ck_ABTtel_N
                'ครั้ง
                ST = ST - Ck
                If ck_ABTtel_N > 0 Then
                    tStrCk += ",AT=" & ck_ABTtel_N & "(" & Int(Ck) & ")"
                End If
                Ck = Val(TXT2DL.Text) * ck_ABnoTel_N

                ST = ST - Ck
                If ck_ABnoTel_N > 0 Then
                    tStrCk += ",AN=" & ck_ABnoTel_N & "(" & Int(Ck) & ")"
                End If
                Ck = Val(TXT3DT.Text) * ck_ABTtel_H
                ST = ST - Ck
                If ck_ABTtel_H > 0 Then
                    tStrCk += ",ATH=" & ck_ABTtel_H & "(" & Int(Ck) & ")"
                End If
                ' Each ck_ABnoTel_H count costs TXT3DL, with nothing added for salary.
                Ck = Val(TXT3DL.Text) * ck_ABnoTel_H
                ST = ST - Ck
                If ck_ABnoTel_H > 0 Then
                    tStrCk += ",ANH=" & ck_ABnoTel_H & "(" & Int(Ck) & ")"
                End If



                ' Resets the band counters exactly as the monthly branch does before its band
                ' queries.
                ReDim KLate(5)
                KSE_Service(1) = 0
                KSE_Service(2) = 0
                KSE_Service(3) = 0
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Same four bands as the monthly branch, charged at the TXT4D to TXT7D rates.
                sqlStr = " SELECT  sum( TAM_TimeDay.Late_TimeIn_Break)+  sum( TAM_TimeDay.Late_TimeIn_Cut ) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                          " FROM  TAM_TimeDay " & _
                          "   WHERE ( (TAM_TimeDay.Late_TimeIn_Break  BETWEEN   1  and  10 ) or (TAM_TimeDay.Late_TimeIn  BETWEEN   1  and  10 )) and " & _
                          "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT   sum( TAM_TimeDay.Beforce_TimeOut_Break)+  sum( TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                            " FROM  TAM_TimeDay " & _
                            "   WHERE ((TAM_TimeDay.Beforce_TimeOut_Break  BETWEEN   1  and  10 ) or " & _
                            "  (TAM_TimeDay.Beforce_TimeOut_Cut  BETWEEN   1  and  10 )) and " & _
                            "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                'ครั้ง
                If KLate(1) >= 3 Then
                    ' Groups of three cost TXT4D, with the remainder carried into KSE_Service(1),
                    ' as in the monthly example.
                    Ck = Val(TXT4D.Text & "") * (KLate(1) \ 3)
                    ST = ST - Ck
                    If KLate(1) > 0 Then
                        tStrCk += ",4=" & KLate(1) & "(" & Int(Ck) & ")"
                    End If
                    KSE_Service(1) = KLate(1) - (KLate(1) \ 3) * 3
                Else
                    KSE_Service(1) = KLate(1)
                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  sum(TAM_TimeDay.Late_TimeIn_Break)+ sum(TAM_TimeDay.Late_TimeIn_Cut) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE  ( (TAM_TimeDay.Late_TimeIn_Break  BETWEEN   11 and 60 ) or (TAM_TimeDay.Late_TimeIn  BETWEEN   11 and 60 )) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT    sum( TAM_TimeDay.Beforce_TimeOut_Break)+ " & _
                            "sum( TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE  ((TAM_TimeDay.Beforce_TimeOut_Break  BETWEEN   11  and  60) or " & _
                         " (TAM_TimeDay.Beforce_TimeOut_Cut  BETWEEN   11  and  60)) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = KLate(2) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                If KLate(1) >= 3 Then
                    ' Groups of three in the 11–60 band cost TXT5D. The summed value in KLate(2)
                    ' is not charged on this path.
                    Ck = Val(TXT5D.Text) * ((KLate(1) \ 3))
                    ST = ST - Ck
                    tStrCk += ",5=" & KLate(1) & "(" & Int(Ck) & ")"
                    KSE_Service(2) = KLate(1) - (KLate(1) \ 3) * 3
                Else
                    KSE_Service(2) = KLate(1)
                End If
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT sum(TAM_TimeDay.Late_TimeIn_Break) + " & _
                            " sum(TAM_TimeDay.Late_TimeIn_Cut) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE   ((TAM_TimeDay.Late_TimeIn_Break  BETWEEN   61 and 120 ) " & _
                         " or (TAM_TimeDay.Late_TimeIn  BETWEEN   61 and 120 )) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT    sum( TAM_TimeDay.Beforce_TimeOut_Break)+ " & _
                            "sum( TAM_TimeDay.Beforce_TimeOut_Cut ) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                             " FROM  TAM_TimeDay " & _
                             "   WHERE ((TAM_TimeDay.Beforce_TimeOut_Break  BETWEEN  61 and 120 ) or  " & _
                             "(TAM_TimeDay.Beforce_TimeOut_Cut  BETWEEN  61 and 120 )) and " & _
                             "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                KLate(2) = KLate(2) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("L") & "")
                ' Every 61–120 occurrence costs TXT6D. The summed value still appears in the text
                ' after the dash but adds nothing to Ck.
                Ck = Val(TXT6D.Text) * (KLate(1))
                ST = ST - Ck
                If KLate(1) + KLate(2) > 0 Then
                    tStrCk += ",6=" & KLate(1) & "-" & KLate(2) & "(" & Int(Ck) & ")"
                End If

                KSE_Service(3) = KLate(1)
                ' Same single extra charge from the pooled leftovers, at TXT4D when the first
                ' leftover is larger and TXT5D otherwise.
                If KSE_Service(1) + KSE_Service(2) + KSE_Service(3) >= 3 Then
                    If KSE_Service(1) > KSE_Service(2) Then
                        Ck = Val(TXT4D.Text)
                        ST = ST - Ck
                        tStrCk += ",4เพิ่ม=(" & Int(Ck) & ")"
                    Else
                        Ck = Val(TXT5D.Text)
                        ST = ST - Ck
                        tStrCk += ",5เพิ่ม=(" & Int(Ck) & ")"
                    End If
                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT  sum(TAM_TimeDay.Late_TimeIn_Break) +  sum(TAM_TimeDay.Late_TimeIn_Cut) as L , Count(  TAM_TimeDay.Late_TimeIn) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE  ( (TAM_TimeDay.Late_TimeIn_Break>=121 )  or (TAM_TimeDay.Late_TimeIn >=121 )) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT   sum( TAM_TimeDay.Beforce_TimeOut_Break)+" & _
                            " sum( TAM_TimeDay.Beforce_TimeOut_Cut) as L , Count(  TAM_TimeDay.C_Beforce ) as C " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE  ((TAM_TimeDay.Beforce_TimeOut_Break >=121) or " & _
                         " (TAM_TimeDay.Beforce_TimeOut_Cut >=121)) and " & _
                         "  TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                KLate(1) = KLate(1) + Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                ' Each occurrence of 121 or more costs only TXT7D, without the half-day salary
                ' part used in the monthly branch.
                Ck = Val(TXT7D.Text) * (KLate(1))
                ST = ST - Ck
                If KLate(1) > 0 Then
                    tStrCk += ",7=" & KLate(1) & "(" & Int(Ck) & ")"
                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Same distinct TimeInOut date count for the TXTMachine number, charged at TXT8D.
                sqlStr = "SELECT DISTINCT TimeInOut.DateI, TimeInOut.ID_SInOut FROM   PNT_Person INNER JOIN  TimeInOut ON PNT_Person.PersonID = TimeInOut.PersonID " & _
                    "   WHERE  TimeInOut.StatusDel=0 and TimeInOut.ID_SInOut = " & Val(TXTMachine.Text) & _
                    "  and   TimeInOut.DateI  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  PNT_Person.PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                Ck = Val(TXT8D.Text) * Val(ds_Table.Tables("CHoliday").Rows.Count & "")
                ST = ST - Ck
                If Val(ds_Table.Tables("CHoliday").Rows.Count & "") > 0 Then
                    tStrCk += ",8=" & Val(ds_Table.Tables("CHoliday").Rows.Count & "") & "(" & Int(Ck) & ")"

                End If

                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = "  SELECT   COUNT(PersonID) AS CT" & _
                 "   FROM TAP_ObmevikHoliday " & _
                   "   WHERE   DateToObmevik BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  PersonID = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                ' Each TAP_ObmevikHoliday row in the period costs TXT9D.
                Ck = Val(TXT9D.Text) * Val(ds_Table.Tables("CHoliday").Rows(0).Item("CT") & "")
                ST = ST - Ck
                If Val(ds_Table.Tables("CHoliday").Rows(0).Item("CT") & "") > 0 Then
                    tStrCk += ",9=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("CT") & "") & "(" & Int(Ck) & ")"
                End If

                If Val(txtCO.Text & "") > 0 Then
                    Ck = Val(txtCO.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                            " FROM  TAM_TimeDay " & _
                            "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                            " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    ' Days with leave in the txtCO column cost DCO each.
                    Ck = Val(DCO.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",CO=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If


                If Val(txtCX.Text & "") > 0 Then
                    Ck = Val(txtCX.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                          " FROM  TAM_TimeDay " & _
                          "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                          " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    ' Days with leave in the txtCX column cost DCX each.
                    Ck = Val(DCX.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",Cx=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If

                If Val(txtFA.Text & "") > 0 Then
                    Ck = Val(txtFA.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT sum(TAM_TimeDay.LeaveI" & (Ck) & " + TAM_TimeDay.LeaveD" & (Ck) & ") as C  " & _
                    " FROM  TAM_TimeDay " & _
                    "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                    " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    ' Summed leave divided by HP_D, times DFA. For example, a sum of 12 with HP_D
                    ' 4 gives 3 × DFA.
                    Ck = Val(DFA.Text & "") * (Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") / LoginTime.HP_D)
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",FG=" & Format(Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") / LoginTime.HP_D, CkDigi) & "(" & Int(Ck) & ")"
                    End If


                End If

                If Val(txtST.Text & "") > 0 Then
                    Ck = Val(txtST.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                          " FROM  TAM_TimeDay " & _
                          "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                          " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    ' Days with leave in the txtST column cost DSN each.
                    Ck = Val(DSN.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",ST=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If

                End If

                If Val(txtSN.Text & "") > 0 Then
                    Ck = Val(txtSN.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                         " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    ' Days with leave in the txtSN column cost DSN each.
                    Ck = Val(DSN.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",SN=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If
                End If
                If Val(TXTSD.Text & "") > 0 Then
                    Ck = Val(TXTSD.Text & "")
                    Try
                        ds_Table.Tables("CHoliday").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT  count(TAM_TimeDay.WorkDay) as C  " & _
                         " FROM  TAM_TimeDay " & _
                         "   WHERE (TAM_TimeDay.LeaveI" & Ck & ">0 or TAM_TimeDay.LeaveD" & (Ck) & ">0 ) and " & _
                         " TAM_TimeDay.WorkDay  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  AND  TAM_TimeDay.PersonID = " & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                    ' Days with leave in the TXTSD column cost DSD each.
                    Ck = Val(DSD.Text & "") * Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "")
                    ST = ST - Ck
                    If Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") > 0 Then
                        tStrCk += ",SD=" & Val(ds_Table.Tables("CHoliday").Rows(0).Item("C") & "") & "(" & Int(Ck) & ")"
                    End If
                End If
                Try
                    ds_Table.Tables("SumOldMoney").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Same TMP_Service lookup as the monthly branch; only a negative amount lowers ST,
                ' under a different text code.
                sqlStr = "  SELECT Money_Service " & _
                " FROM  TMP_Service " & _
                 "   WHERE   Y_Service =" & CmdoldY.Value.Year & _
                "    and   M_Service  =" & Val(cmdOldM.Text & "") & _
                "  and    PersonID  = " & dr("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "SumOldMoney", False)
                If ds_Table.Tables("SumOldMoney").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("SumOldMoney").Rows(0).Item("Money_Service") & "") < 0 Then
                        Ck = Val(ds_Table.Tables("SumOldMoney").Rows(0).Item("Money_Service") & "")
                        ST = ST + Ck
                        tStrCk += ",อืนๆ=" & Ck
                    End If
                End If
            End If

            'หักๆ
            Try
                ' Reached after either branch, including via the jump to label 0, but not when Age
                ' is negative or the daily base is zero. Only Clear is guarded here; Reset is not
                ' called.
                ds_Table.Tables("TAP_BrilanixDeducService").Clear()
            Catch ex As Exception
            End Try
            ' Sums Money_Deduc over Date_Deduc in the same inclusive range. SUM without GROUP BY
            ' gives one row, and a NULL sum becomes 0 through & "" and Val.
            sqlStr = "Select     SUM(Money_Deduc) as money  " & _
                "From TAP_BrilanixDeducService " & _
                "Where  PersonID=" & dr("PersonID") & "  and Date_Deduc  BETWEEN  '" & ConvertDate(C1.Value.Date) & "' AND '" & ConvertDate(C2.Value.Date) & "'  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_BrilanixDeducService", False)
            Ck = Val(ds_Table.Tables("TAP_BrilanixDeducService").Rows(0).Item("money") & "")
            ' Any non-zero total is subtracted, so a negative total raises ST. For example, 250
            ' lowers ST by 250 and is written unrounded as 250.
            If Ck <> 0 Then
                ST = ST - Ck
                tStrCk += ",หักอื่นๆ=" & Ck
            End If
        End If

11:
        ' ST is returned as computed, with no lower bound. Deductions larger than the base give a
        ' negative bonus.
        Return ST
    End Function
End Class
