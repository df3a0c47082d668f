' Builds the rows of Tmp_Report for the current company (Com_name), which serve as the data behind
' the payroll summary and shift listings. Sys_Payroll first deletes the company's old rows and
' loads the selected people. For each person it can sum three pay amounts from PRT_Payment, weight
' overtime minutes from TAP_TimeSheet, read a note and convert the shift length to minutes, then
' inserts one row and finally calls sys_SummayCm5. Shift_tmpReport clears the same rows and writes
' one row per company shift. Both methods share the form-level cExecute, ds_Table, da_Table and
' sqlStr, and reuse the "Navigation" and "N1" tables.
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Sub Sys_Payroll()
        Dim _Where As String
        ' The checkbox chooses which of the two WHERE clauses held in LoginTime limits the person
        ' query.
        If CheckBox10.Checked = True Then
            _Where = M_Declared.LoginTime.L_Wh_NoResig
        Else
            _Where = M_Declared.LoginTime.L_Wh
        End If

        ' The delete is committed in its own transaction before anything else runs, so this
        ' company's old rows are gone even if a later step fails.
        cExecute = New connExecute("")

        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' Parameters are added in the same order as the ? markers in the statement.
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim cntOT(0 To 2) As Integer
        Dim cTime(0 To 3) As Integer
        ' CreLeave_Rec serves as progress counters: index 0 holds the number of people loaded and
        ' index 1 counts the people processed.
        Dim CreLeave_Rec(0 To 2) As Long

        Dim _Person As String

        ' _Person gathers further filter text from _Wh and empType, and it is appended directly
        ' after _Where in the person query.
        _Person = _Wh()
        _Person += empType()

        Try
            ' On the first run the table may not exist in ds_Table, so Tables returns Nothing and
            ' Clear throws; the empty Catch lets the fill create the table.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        ' The FROM part comes from LoginTime.sqlForm. HperUser and OT_PayBH are read per person
        ' further down.
        sqlStr = "Select  PNT_Person.PersonID , PNT_Person.TypeProcessSalary  , TAP_DataTime.HperUser ,TAP_DataTime.OT_PayBH  " _
        & M_Declared.LoginTime.sqlForm _
          & " INNER JOIN TAP_DataTime TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   " _
        & _Where _
        & "  " & _Person
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        CreLeave_Rec(1) = 0
        CreLeave_Rec(2) = 0
        ' The total row count is the denominator for the progress percentage.
        CreLeave_Rec(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        ' With no month selected for Lanvobex3, the loop and the summary are skipped, leaving
        ' Tmp_Report empty for this company.
        If MccMonthI1.Text = "" And rpt_Name = "Lanvobex3" Then
        Else
            For Each r As DataRow In ds_Table.Tables("Navigation").Rows

                Dim rowCount As Integer

                Dim ilanvobex2 As Double
                Dim ilanvobex3 As Double

                Dim Slanvobex1 As Double
                Dim Slanvobex2 As Double
                Dim Slanvobex3 As Double
                Dim Slanvobex As Double

                ilanvobex2 = 0
                ilanvobex3 = 0

                Slanvobex1 = 0
                Slanvobex2 = 0
                Slanvobex3 = 0
                Slanvobex = 0

                If r("TypeProcessSalary") = "M" Then
                    rowCount = M_Declared.LoginTime.HP_M
                Else
                    rowCount = M_Declared.LoginTime.HP_D

                End If

                ' A year above 2500 is read as a Buddhist Era year and shifted back by 543, so
                ' 2567 becomes 2024 before it is used in the year filters.
                Dim _YY As Integer = ccI1.Value.Year
                If _YY > 2500 Then
                    _YY -= 543
                End If

                ' Pay items are fetched only for Lanvobex2 and Lanvobex3. Other reports insert
                ' zeros for them.
                If rpt_Name = "Lanvobex3" Or rpt_Name = "Lanvobex2" Then
                    ' N1 is a scratch table shared by every lookup. Clearing it before each fill
                    ' keeps Rows(0) from pointing at a stale row left by the previous query.
                    Try
                        ds_Table.Tables("N1").Clear()
                    Catch ex As Exception
                    End Try
                    ' When a period is chosen, only that period's amount is read, padded to two
                    ' digits, so "3" becomes "03". When no period is chosen, the amounts of
                    ' periods 01 to 05 are summed.
                    If cbI1.Text.Trim <> "" Then
                        sqlStr = "SELECT AMount from PRT_Payment  Where    IncomeAuto = 'A0'  and PersonID  =" & r("personid") & " and    Payyear  ='" & _YY & "'  and   PayMonth ='" & Format(MccMonthI1.Value, "00") & "' and   PayPeriod ='" & Format(Val(cbI1.Text), "00") & "'"
                    Else
                        sqlStr = "SELECT sum(AMount) as AMount from PRT_Payment  Where  IncomeAuto = 'A0'  and PersonID  =" & r("personid") & " and    Payyear  ='" & _YY & "'  and   PayMonth ='" & Format(MccMonthI1.Value, "00") & "'   and  ( PayPeriod ='01' or  PayPeriod ='02' or  PayPeriod ='03' or  PayPeriod ='04' or  PayPeriod ='05' ) "
                    End If


                    da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
                    If ds_Table.Tables("N1").Rows.Count > 0 Then
                        ' A SUM that matches nothing still returns one row holding NULL. Appending
                        ' "" turns the DBNull into an empty string, which Val reads as 0.
                        Slanvobex1 = Val(ds_Table.Tables("N1").Rows(0)("AMount") & "")
                        ' Format returns a string, and assigning it back to the Double rounds the
                        ' amount to the pattern held in CkDigi.
                        Slanvobex1 = Format(Slanvobex1, CkDigi)
                    End If

                    Try
                        ds_Table.Tables("N1").Clear()
                    Catch ex As Exception
                    End Try
                    If cbI1.Text.Trim <> "" Then
                        sqlStr = "SELECT AMount from PRT_Payment  Where    IncomeAuto = '63'  and PersonID  =" & r("personid") & " and    Payyear  ='" & _YY & "'  and   PayMonth ='" & Format(MccMonthI1.Value, "00") & "' and   PayPeriod ='" & Format(Val(cbI1.Text), "00") & "'"
                    Else
                        sqlStr = "SELECT sum(AMount) as AMount from PRT_Payment  Where    IncomeAuto = '63'  and PersonID  =" & r("personid") & " and    Payyear  ='" & _YY & "'  and   PayMonth ='" & Format(MccMonthI1.Value, "00") & "'   and  ( PayPeriod ='01' or  PayPeriod ='02' or  PayPeriod ='03' or  PayPeriod ='04' or  PayPeriod ='05' ) "
                    End If

                    da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
                    If ds_Table.Tables("N1").Rows.Count > 0 Then
                        Slanvobex2 = Val(ds_Table.Tables("N1").Rows(0)("AMount") & "")
                        Slanvobex2 = Format(Slanvobex2, CkDigi)
                    End If
                    Try
                        ds_Table.Tables("N1").Clear()
                    Catch ex As Exception

                    End Try

                    If cbI1.Text.Trim <> "" Then
                        sqlStr = "SELECT AMount from PRT_Payment  Where    IncomeAuto = '64'  and PersonID  =" & r("personid") & " and    Payyear  ='" & _YY & "'  and   PayMonth ='" & Format(MccMonthI1.Value, "00") & "' and   PayPeriod ='" & Format(Val(cbI1.Text), "00") & "'"
                    Else
                        sqlStr = "SELECT sum(AMount) as AMount from PRT_Payment  Where    IncomeAuto = '64'  and PersonID  =" & r("personid") & " and    Payyear  ='" & _YY & "'  and   PayMonth ='" & Format(MccMonthI1.Value, "00") & "'   and  ( PayPeriod ='01' or  PayPeriod ='02' or  PayPeriod ='03' or  PayPeriod ='04' or  PayPeriod ='05' ) "
                    End If

                    da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
                    If ds_Table.Tables("N1").Rows.Count > 0 Then
                        Slanvobex3 = Val(ds_Table.Tables("N1").Rows(0)("AMount") & "")
                        Slanvobex3 = Format(Slanvobex3, CkDigi)
                    End If


                    ' The net value is the A0 amount plus the 64 amount minus the 63 amount, so
                    ' 1000, 50 and 200 give 1000 + 200 - 50 = 1150.
                    Slanvobex = Slanvobex1 + Slanvobex3 - Slanvobex2
                    Slanvobex = Format(Slanvobex, CkDigi)
                Else
                    ' Other reports leave all three amounts and the net at zero, and the insert
                    ' writes those zeros.
                    Slanvobex1 = 0
                End If

                Dim note1 As String

                ' Lanvobex1 gets neither overtime nor a note, and both stay at their zero or empty
                ' defaults.
                If rpt_Name <> "Lanvobex1" Then


                    Try
                        ds_Table.Tables("N1").Clear()
                    Catch ex As Exception
                    End Try
                    ' The overtime columns are built in five groups, each with an hour sum and a
                    ' minute sum. Group 1 also folds in the OT6 columns.
                    sqlStr = ", sum(OT1N_H + OT1H_H + OT1WH_H + OT6N_H + OT6H_H + OT6WH_H ) AS OH1   " _
                    & ", sum(OT1N_M + OT1H_M + OT1WH_M +OT6N_M + OT6H_M + OT6WH_M ) AS OM1   "

                    sqlStr += ", sum(OT2N_H + OT2H_H + OT2WH_H) AS OH2   " _
                    & ", sum(OT2N_M + OT2H_M + OT2WH_M) AS OM2   "

                    sqlStr += ", sum(OT3N_H + OT3H_H + OT3WH_H) AS OH3   " _
                    & ", sum(OT3N_M + OT3H_M + OT3WH_M) AS OM3   "

                    sqlStr += ", sum(OT4N_H + OT4H_H + OT4WH_H) AS OH4   " _
                    & ", sum(OT4N_M + OT4H_M + OT4WH_M) AS OM4   "

                    sqlStr += ", sum(OT5N_H + OT5H_H + OT5WH_H) AS OH5   " _
                    & ", sum(OT5N_M + OT5H_M + OT5WH_M) AS OM5   "

                    ' Unlike the PRT_Payment queries, the month and period here are not padded to
                    ' two digits. With no period chosen, the whole month is summed.
                    If cbI1.Text.Trim <> "" Then
                        sqlStr = "SELECT   sum(WorkD) AS WD, sum(WorkH) AS WH, sum(WorkM) as WM  " & sqlStr & "  FROM   TAP_TimeSheet " _
                       & "Where    PersonID  =" & r("personid") & " and    TSYear  ='" & _YY & "'  and   TSMonth ='" & MccMonthI1.Value & "' and   TSPeriod ='" & Val(cbI1.Text) & "'"
                    Else
                        sqlStr = "SELECT   sum(WorkD) AS WD, sum(WorkH) AS WH, sum(WorkM) as WM  " & sqlStr & "  FROM   TAP_TimeSheet " _
                      & "Where    PersonID  =" & r("personid") & " and    TSYear  ='" & _YY & "'  and   TSMonth ='" & MccMonthI1.Value & "' "
                    End If

                    da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
                    If ds_Table.Tables("N1").Rows.Count > 0 Then
                        ' Each group is converted to minutes (hours × 60 + minutes) and multiplied
                        ' by its rate OT1 to OT5. The five products are added up as weighted
                        ' minutes.
                        ilanvobex2 = (Val(ds_Table.Tables("N1").Rows(0)("OH1") & "") * 60.0 + Val(ds_Table.Tables("N1").Rows(0)("OM1") & "")) * Val(M_Declared.LoginTime.OT1)


                        ilanvobex2 += (Val(ds_Table.Tables("N1").Rows(0)("OH2") & "") * 60.0 + Val(ds_Table.Tables("N1").Rows(0)("OM2") & "")) * Val(M_Declared.LoginTime.OT2)
                        ilanvobex2 += (Val(ds_Table.Tables("N1").Rows(0)("OH3") & "") * 60.0 + Val(ds_Table.Tables("N1").Rows(0)("OM3") & "")) * Val(M_Declared.LoginTime.OT3)
                        ilanvobex2 += (Val(ds_Table.Tables("N1").Rows(0)("OH4") & "") * 60.0 + Val(ds_Table.Tables("N1").Rows(0)("OM4") & "")) * Val(M_Declared.LoginTime.OT4)
                        ilanvobex2 += (Val(ds_Table.Tables("N1").Rows(0)("OH5") & "") * 60.0 + Val(ds_Table.Tables("N1").Rows(0)("OM5") & "")) * Val(M_Declared.LoginTime.OT5)

                        ' The weighted minutes become an hours.minutes value: 150 minutes gives
                        ' 150 \ 60 = 2 and 150 Mod 60 = 30, so 2 + 0.30 = 2.30, meaning 2 h 30 m,
                        ' and the result is then rounded with CkDigi.
                        ilanvobex2 = Format(ilanvobex2 \ 60 + ((ilanvobex2 Mod 60) / 100), CkDigi)

                    End If


                    note1 = ""
                    ' Any failure in the note lookup is swallowed, and the note stays empty.
                    Try

                        Try
                            ds_Table.Tables("N1").Clear()
                        Catch ex As Exception
                        End Try
                        ' P_ uses Val of the period box, so an empty period is matched as 0.
                        sqlStr = "SELECT  *  from tmp_sysReport  Where  PersonID = " & r("personid") & " and  Y_  =" & _YY & "  and  M_ =" & MccMonthI1.Value & "  and  P_ = " & Val(cbI1.Text)
                        da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
                        If ds_Table.Tables("N1").Rows.Count > 0 Then
                            note1 = ds_Table.Tables("N1").Rows(0)("Note_") & ""

                        End If

                    Catch ex As Exception
                    End Try
                    ' N1 is emptied after the person so that the next person starts with no
                    ' leftover rows.
                    Try
                        ds_Table.Tables("N1").Clear()
                    Catch ex As Exception
                    End Try

                Else
                    note1 = ""
                End If

                Dim CountShift As Integer = 0


                ' HperUser is read as "h:mm" and turned into minutes, so "8:30" gives 8 × 60 + 30
                ' = 510. A value with no colon throws on ss1(1) before the assignment, which is
                ' caught, so CountShift stays 0.
                Try
                    If r("HperUser") & "" <> "" Then
                        Dim ss1() As String
                        ss1 = Split(r("HperUser"), ":")

                        CountShift = Val(ss1(0)) * 60.0 + Val(ss1(1))
                    End If
                Catch ex As Exception
                End Try

                Try
                    ' Each person gets a fresh connection and transaction, so a failed insert
                    ' rolls back only that person's row and the loop goes on.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' N1 receives the A0 amount, N3 the weighted overtime, N4 and N5 the 63 and 64
                    ' amounts, N6 the net, NNote the note, N7 the shift minutes and N8 OT_PayBH.
                    cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2,N3 ,N4,N5,N6,NNote,N7,N8) " _
                              & "values(?,?,?,?,?,?,?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter_Value("@P1", "NV", Com_name)

                    cExecute.sqlParameter_Value("@P2", "NM", r("Personid"))

                    cExecute.sqlParameter_Value("@P3", "NV", Slanvobex1)
                    cExecute.sqlParameter_Value("@P4", "NV", ilanvobex3)
                    cExecute.sqlParameter_Value("@P5", "NV", ilanvobex2)
                    cExecute.sqlParameter_Value("@P6", "NV", Slanvobex2)
                    cExecute.sqlParameter_Value("@P7", "NV", Slanvobex3)
                    cExecute.sqlParameter_Value("@P8", "NV", Slanvobex)
                    cExecute.sqlParameter_Value("@P9", "NV", note1)
                    cExecute.sqlParameter_Value("@P10", "NV", CountShift)

                    ' An empty or NULL OT_PayBH is written as 0.
                    cExecute.sqlParameter_Value("@P11", "NV", Val(r("OT_PayBH") & ""))


                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' The error is dropped after the rollback, so a failing person simply has no
                    ' row in Tmp_Report.
                    cExecute.Rollback()
                End Try
                cExecute.Close()

                CreLeave_Rec(1) = CreLeave_Rec(1) + 1
                ' DoEvents lets the form repaint and respond while the loop runs on the UI thread.
                Application.DoEvents()
                ' The bar is refreshed every 15 people with a whole percentage, so 45 of 300
                ' people gives Int(0.15 × 100) = 15.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And CreLeave_Rec(1) Mod 15 = 0 Then
                    XtraProgressBar1.BarValue = Int(CreLeave_Rec(1) / CreLeave_Rec(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                    XtraProgressBar1.BarPerformStep(False)
                End If
            Next
            xgp1.Visible = False
            xgp2.Visible = False

            ' The summary step is called only after every per-person row has been written.
            sys_SummayCm5()
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the company's rows as a shift list: one row per TAM_Shift record, with name and
    ''' code in N1 and N2.
    ''' </summary>
    Sub Shift_tmpReport()


        cExecute = New connExecute("")

        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try

        ' The shifts are limited to the logged-in company's ID_Company.
        sqlStr = "Select  * from TAM_Shift Where ID_Company= " & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        Dim _iRow As Integer = 0
        For Each r As DataRow In ds_Table.Tables("Navigation").Rows
            _iRow = _iRow + 1
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2) " _
                          & "values(?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@P1", "NV", Com_name)

                ' The running row number, starting at 1, is stored as PersonID, which numbers the
                ' shifts in the order the query returned them.
                cExecute.sqlParameter_Value("@P2", "NM", _iRow)

                ' Appending "" writes an empty string instead of DBNull when a shift has no name
                ' or code.
                cExecute.sqlParameter_Value("@P3", "NV", r("Shift_Name") & "")
                cExecute.sqlParameter_Value("@P4", "NV", r("Shift_Code") & "")


                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' A failed insert is rolled back and skipped, but _iRow has already advanced, so
                ' the numbering of later shifts keeps a gap.
                cExecute.Rollback()
            End Try
            cExecute.Close()
        Next
    End Sub
End Class
