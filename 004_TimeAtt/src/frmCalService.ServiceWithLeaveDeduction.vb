' Splits a service-charge pool among employees for the period between CalendarCombo1 and
' CalendarCombo2, weighting each person by days employed less excess leave and absence.
' CalServiceตรีสรา first loads the company's per-leave-type flags and allowances, then the
' selected active employees joined to TAM_SETService. It then aggregates each person's TAM_TimeDay
' rows into a weighted value and sums these. Finally it divides the pool typed in TextBox1 by that
' sum and inserts each person's share into TMP_Service in one transaction. The form-level
' ds_Table, da_Table and sqlStr carry data between these steps, and the tables
' TAP_Config_servicLeave, TAM_SETService and T are cleared and refilled on each run.
Imports TimeAtt.M_Declared
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    Private Sub CalServiceตรีสรา()
        Dim H As Decimal
        Dim AddString1, strSelect As String
        Dim ccn As New connExecute("")
        Dim row_data As DataRow
        Dim ck() As Boolean
        Dim L() As Double

        Dim I As Integer
        ' Slots 1 to 20 match the L1..L20 and DayL1..DayL20 config columns and the L1..L20 sums
        ' queried per person; index 0 is unused.
        ReDim ck(20)
        ReDim L(20)
        ' The first slot holds the row total and the second the rows processed so far, both used
        ' for the progress bar; the third is never read.
        Dim i2(2) As Long

        Try
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_servicLeave", False)
        ' Without a config row every flag stays False and every allowance 0, so no leave or
        ' absence is deducted.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            For I = 1 To 20
                ck(I) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("L" & I) & ""
                L(I) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("DayL" & I) & "")
            Next

        End If

        Try
            ds_Table.Tables("TAM_SETService").Clear()
        Catch ex As Exception
        End Try

        Dim AddString2 As String
        If rdb_All.Checked = True Then
            AddString2 = ""
        End If

        ' With a blank group the whole run stops before any data is cleared or written. A group
        ' value of zero or less adds no group filter.
        If rdb_Cm1.Checked Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Sub
            Else
                If mcc_SelectGroup.Value > 0 Then
                    AddString2 = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If


        End If

        If rdb_IDEmp.Checked = True Then

            AddString2 = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "

        End If


        ' The active, not-deleted and same-company condition is always applied, with the optional
        ' range filter appended after it.
        AddString2 = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & AddString2

        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.Salary,PNT_Person.TypeProcessSalary,PNT_Person.StartDate ,TAM_SETService.*  ,1 as ck1 " & LoginTime.sqlForm & _
        "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & _
         AddString2 & _
           "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

        i2(0) = 0
        i2(1) = 0
        i2(2) = 0
        XtraProgressBar1.BarValue = 0
        i2(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        Del_Data()
        Dim Beforce As Double
        Dim Money_Service As Double
        Dim DayABS, DayMoney As Double
        Dim N As Decimal
        Dim note2 As String

        ' First pass: works out each person's weighted value, stores it in DedecPerCen and adds it
        ' to H, the pool divisor.
        For Each row_data In ds_Table.Tables("TAM_SETService").Rows

            ' Rows without a positive service percentage are skipped here and keep the values they
            ' were loaded with, but the insert loop below still writes them.
            If Val(row_data.Item("Money_Service") & "") <= 0 Then Continue For
            DayABS = 0
            Money_Service = Val(row_data.Item("Money_Service") & "")
            ' The percentage is moved to LeaveD below. The Money_Service value inserted later is
            ' the pool share, not this percentage.
            row_data.Item("Money_Service") = 0
            Beforce = 0
            note2 = ""
            ' Inclusive day count, so a period from the 1st to the 30th gives 30. A start date on
            ' the 11th of that period gives 30 - 11 + 1 = 20 instead.
            Dim DayLate As Integer = CalendarCombo2.Value.Date.Subtract(CalendarCombo1.Value.Date).Days + 1
            Try
                ' If the comparison throws, the full period count is kept.
                If CalendarCombo1.Value.Date < row_data.Item("StartDate") AndAlso row_data.Item("StartDate") <= CalendarCombo2.Value.Date Then
                    note2 = note2 & ("เข้าระหว่างงวด")
                    DayLate = CalendarCombo2.Value.Date.Subtract(CDate(row_data.Item("StartDate"))).Days + 1
                End If
            Catch ex As Exception
            End Try

            Dim dt As DataTable
            Try
                sqlStr = " Select  Resigndate FROM  PNT_Resign  Where  ResignStatus=0 and " & _
                  "  PersonID=" & row_data.Item("PersonID") & _
                   " and  (Resigndate   between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and '" & ConvertDate(CalendarCombo2.Value.Date) & "') "
                ' Only the first matching resign row is used.
                dt = ccn.GetDataTable(sqlStr, Nothing, CommandBehavior.Default)

                If dt.Rows.Count > 0 Then
                    ' Leaving mid-period counts days from the period start up to the day before
                    ' the resign date. A period starting on the 1st with a resign date on the 20th
                    ' gives 19. Any joining adjustment made above is kept as the first counted day.
                    DayLate = DayLate - (CalendarCombo2.Value.Date.Subtract(CDate(dt.Rows(0).Item("Resigndate"))).Days + 1)
                    note2 = note2 & ("ออกระหว่างงวด")
                End If
            Catch ex As Exception
            End Try
            i2(1) = i2(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage of rows done, so 3 of 12 rows gives 25.
                XtraProgressBar1.BarValue = Int(i2(1) / i2(0) * 100)
                XtraProgressBar1.TextBegin = row_data.Item("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Builds twenty summed leave columns, one per configured leave type, aliased L1..L20
            ' so they line up with ck and L.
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
            Catch ex As Exception
            End Try

            Dim DayL As Double
            ' Restricts the aggregate to this person and to work days inside the selected period.
            strSelect = "  Where   PNT_Person.PersonID =" & row_data.Item("PersonID") & _
                   " " & " and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & _
                   "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "

            sqlStr = "Select PNT_Person.PersonID " & sqlStr & _
                     ", sum(Late_TimeIn_Cut) as CL,sum(Beforce_TimeOut_Cut) as CB  , SUM(TAM_TimeDay.C_DayAbs_D) as Abs ,SUM(TAM_TimeDay.TLeaveD) as LD " & LoginTime.sqlForm & _
              "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID  " & _
              " INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & _
                strSelect & _
                "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "

            da_Table.GetDataset(ds_Table, sqlStr, "T", False)

            ' A person with no TAM_TimeDay rows in the period gets no deduction, so Beforce stays
            ' 0.
            If ds_Table.Tables("T").Rows.Count > 0 Then

                For I = 1 To 20
                    If ck(I) Then
                        DayL = Val((ds_Table.Tables("T").Rows(0).Item("L" & I) & ""))
                        If DayL > 0 Then
                            ' Type M converts leave totals with HP_M and every other type uses
                            ' HP_D.
                            If row_data.Item("TypeProcessSalary") = "M" Then
                                ' Only leave beyond the allowance counts. With 3.5 converted days
                                ' against an allowance of 2, 1.5 is added, and a total at or under
                                ' the allowance adds nothing.
                                If DayL / LoginTime.HP_M >= L(I) Then
                                    Beforce = Beforce + (DayL / LoginTime.HP_M - L(I))
                                Else : End If
                            Else
                                If DayL / LoginTime.HP_D >= L(I) Then
                                    Beforce = Beforce + (DayL / LoginTime.HP_D - L(I))
                                Else : End If


                            End If

                        End If

                    End If
                Next

                If Beforce > 0 Then
                    If Not note2 = "" Then
                        note2 = note2 & ","
                    End If
                    note2 = note2 & "ลา[" & Beforce & "]"

                End If


                ' Absence is deducted in full with no allowance, and only when the config row's
                ' ckabs1 flag is set.
                If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 AndAlso ds_Table.Tables("TAP_Config_servicLeave").Rows(0).Item("ckabs1") = True Then
                    DayL = Val((ds_Table.Tables("T").Rows(0).Item("Abs") & ""))
                    If row_data.Item("TypeProcessSalary") = "M" Then
                        If DayL > 0 Then
                            DayL = DayL / LoginTime.HP_M
                        Else : End If
                    Else
                        If DayL > 0 Then
                            DayL = DayL / LoginTime.HP_D
                        Else : End If
                    End If
                    If DayL > 0 Then
                        If Not note2 = "" Then
                            note2 = note2 & ","
                        End If
                        note2 = note2 & "ขาดงาน[" & DayL & "]"

                    End If


                    Beforce = Beforce + DayL
                    ' The string round-trip rounds the deduction to two decimals before it is used
                    ' and stored.
                    Beforce = Beforce.ToString("0.00")

                End If

            End If

            ' The weight is the HP factor divided by 60, times the net days, times the percentage.
            ' With a factor of 2, 20 days less 1.5 at 50 percent gives 2 × 18.5 × 0.5 = 18.5.
            If row_data.Item("TypeProcessSalary") = "M" Then
                N = (LoginTime.HP_M / 60) * (DayLate - Beforce)
            Else
                N = (LoginTime.HP_D / 60) * (DayLate - Beforce)
            End If

            N = Val(N * (Money_Service / 100))
            N = N.ToString("0.00")
            H = H + N
            ' Row columns are reused to carry the computed figures into the insert loop: DayABS
            ' holds net days, LeaveD the percentage, Late the gross days, DedecPerCen the weight.
            row_data.Item("DayABS") = DayLate - Beforce
            row_data.Item("LeaveD") = Money_Service
            row_data.Item("Late") = DayLate
            row_data.Item("Beforce") = Beforce
            row_data.Item("DedecPerCen") = N
            row_data.Item("note2") = note2

        Next
        Dim Percent As Double

        ' TextBox1 holds the pool amount to divide, despite the variable name.
        Percent = Val(TextBox1.Text)
        If Percent > 0 AndAlso H > 0 Then
            ' Turns the pool in TextBox1 into an amount per weighted hour. A pool of 10000 over
            ' 2000 weighted hours gives 5. A blank or non-positive pool, or no weighted hours,
            ' sets the rate to zero, so every share becomes zero.
            H = Percent / H

        Else
            H = 0
        End If
        ' The rate is rounded to four decimals here and stored with three in DedecPer1.
        H = H.ToString("0.0000")

        cExecute = New connExecute("")
        cmdsqlStr = "INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,DedecPerCen,DedecPer1,DedecPer2,Note2,ckpaymoneyFull) " & _
        " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ' One transaction covers every insert. Any failure rolls back all rows, shows the error
        ' and skips Save_M and the completion message.
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr

        cExecute.cmdConnection()
        cExecute.Transaction()

        Try
            ' Second pass over every loaded row, including those skipped in the first pass.
            For Each row_data In ds_Table.Tables("TAM_SETService").Rows


                cExecute.sqlParameter_Value("@p1", "NM", row_data.Item("PersonID") & "")
                cExecute.sqlParameter_Value("@p2", "NV", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "NV", (mccMonth.Value))
                ' The share is the rate times the person's weight, for example 5 × 18.5 = 92.5.
                N = Val(H * Val(row_data.Item("DedecPerCen") & ""))
                Dim shareParts() As String
                ' The fixed format always gives four decimals, so the fraction compares as a
                ' number from 0 to 9999.
                shareParts = N.ToString("0.0000").Split(".")
                ' The share is cut down to a whole or a half: 123.4567 becomes 123.00 and 123.7890
                ' becomes 123.50. Nothing is ever rounded up.
                If Val(shareParts(1)) < 5000 Then
                    shareParts(1) = "00"
                Else
                    shareParts(1) = "50"
                End If
                cExecute.sqlParameter_Value("@p4", "NM", Val(shareParts(0) & "." & shareParts(1)))
                cExecute.sqlParameter_Value("@p5", "NV", row_data.Item("DayABS"))
                cExecute.sqlParameter_Value("@p6", "NV", row_data.Item("LeaveD"))
                cExecute.sqlParameter_Value("@p7", "NV", row_data.Item("Late"))
                cExecute.sqlParameter_Value("@p8", "NV", row_data.Item("Beforce"))
                cExecute.sqlParameter_Value("@p9", "NV", row_data.Item("DedecPerCen"))
                cExecute.sqlParameter_Value("@p10", "NV", H.ToString("0.000"))
                ' DedecPer2 is always written empty and ckpaymoneyFull always "0".
                cExecute.sqlParameter_Value("@p11", "NV", "")
                cExecute.sqlParameter_Value("@p12", "NV", row_data.Item("note2") & "")
                cExecute.sqlParameter_Value("@p13", "NV", "0")
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Runs only after a successful commit, since a failure exits in the Catch above.
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, 0)
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
