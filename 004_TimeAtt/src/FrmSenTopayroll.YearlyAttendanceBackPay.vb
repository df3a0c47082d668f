' Copies yearly back-pay amounts from attendance data into payroll amount records once the user
' confirms. It loads each person who has a positive TAP_DataChie amount with month and period zero
' for the chosen year and payroll period flag. Then, for every ticked row in the Incom and Dec
' tables, it writes that person's amount into PRT_Amount under the row's IncomeAuto code for the
' selected period, month and year. Existing PRT_Amount rows are updated, either adding to or
' replacing the stored money according to the add/clear check boxes, and missing rows are
' inserted. The form-level wh, sqlStr, cmdsqlStr, cExecute and ds_Table are shared with the rest
' of the form, and the Incom and Dec tables must already be loaded with their ck flags.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub SendBackPayToPayroll()
        Dim Person As DataRow
        Dim objRowPerIncom As DataRow
        Dim objRowPerDec As DataRow

        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA &
                           " " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            ' Answering No returns before any table is cleared or any row is written.
            Exit Sub
        End If
        Try
            ' Emptying Person first means the fill below does not keep rows from an earlier run;
            ' the catch ignores a missing table.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        Dim PeriodNo As Double
        ' Val turns an empty or non-numeric period into 0, so it falls to the PeriodSP branch, as
        ' does any value above 5. For example, "3" appends " and PRT_DataPay.Period3=1 ".
        PeriodNo = Val(ccmPeriod1.Text & "")
        If PeriodNo = 1 Then
            wh = wh & " and PRT_DataPay.Period1=1 "
        ElseIf PeriodNo = 2 Then
            wh = wh & " and PRT_DataPay.Period2=1 "
        ElseIf PeriodNo = 3 Then
            wh = wh & " and PRT_DataPay.Period3=1 "
        ElseIf PeriodNo = 4 Then
            wh = wh & " and PRT_DataPay.Period4=1 "
        ElseIf PeriodNo = 5 Then
            wh = wh & " and PRT_DataPay.Period5=1 "
        Else
            wh = wh & " and PRT_DataPay.PeriodSP=1 "
        End If


        'ดึงข้อมูลค่าแรง
        sqlStr = LoginTime.sqlPersonName & ", TAP_DataChie.Money_  as  BackPay  " &
                 LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "

        ' The TAP_DataChie year comes from ccmYear, while every PRT_Amount lookup and write below
        ' uses ccmYear1. Only yearly totals (Month_=0, Period_=0) with Money_ above zero produce a
        ' person row.
        sqlStr = sqlStr & " INNER JOIN  TAP_DataChie  ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and  " &
                                                        "TAP_DataChie.Year_ ='" & ccmYear.Value.Year &
            "' and  TAP_DataChie.Month_=0   and  TAP_DataChie.Period_=0 and" &
            " TAP_DataChie.Money_ >0 )" & LoginTime.L_Wh & "  " & wh & " Order by PNT_Person.PersonCode"
        ' Each Person row carries PersonID and the BackPay amount used for every write below, and
        ' rows are ordered by PersonCode.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        '--เงินได้
        Dim Period As String
        ' Period and month are padded to two characters so they match the stored text keys; period
        ' "3" becomes "03", month 7 becomes "07", and "12" stays as it is.
        Period = ccmPeriod1.Text.PadLeft(2, "0")
        Dim AmountMonth1 As String
        AmountMonth1 = (mccMonth1.Value)
        AmountMonth1 = AmountMonth1.PadLeft(2, "0")

        For Each objRowPerIncom In ds_Table.Tables("Incom").Rows
            ' Unticked income rows are skipped. Each ticked code is written for each person, so 2
            ' ticked codes and 10 people give 20 lookups and 20 writes.
            If objRowPerIncom("ck") = True Then
                For Each Person In ds_Table.Tables("Person").Rows
                    Try
                        ' The previous person's lookup result is cleared so the row count below
                        ' reflects only this person and code; the catch covers the first pass,
                        ' when no ck table exists yet.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' Text keys have single quotes doubled before being embedded, while PersonID
                    ' is appended without quotes as a number.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period.Replace("'", "''") & "'" &
                            "  and AmountMonth='" & AmountMonth1.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & objRowPerIncom("IncomeAuto").ToString().Replace("'", "''") & "'" &
                             " and personID=" & Person("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A match on all five key columns means a row already exists, so it is
                    ' updated; otherwise a new row is inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        'Update
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Add mode sums the back pay into the stored money. If both boxes are
                        ' checked, the clear-mode statement assigned next replaces this one.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=?" &
                            " and AmountMonth=? and AmountYear=? and IncomeAuto=?" &
                             " and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=?" &
                            " and AmountMonth=? and AmountYear=? and IncomeAuto=?" &
                             " and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The values are added in the same order as the ? placeholders, with the
                        ' money first and PersonID last; reordering these calls would shift the
                        ' values into the wrong columns.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Person("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", AmountMonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", objRowPerIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", Person("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        ' Each row is committed on its own, so rows already written stay in place
                        ' if a later person or code throws.
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        ' The column list puts PersonID first and AmountMoney last, which is why
                        ' the insert adds its values in a different order from the update.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  " &
                       "VALUES(?,?,?,?,?,?) "

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' These values follow the INSERT column order.
                        cExecute.sqlParameter_Value("@p1", "NM", Person("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", AmountMonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", objRowPerIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Person("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next Person
            End If
        Next
        '--หัก
        For Each objRowPerDec In ds_Table.Tables("Dec").Rows
            ' Deductions use the same lookup, update and insert steps as the income loop, with the
            ' same positive BackPay amount stored under each ticked Dec code.
            If objRowPerDec("ck") = True Then
                For Each Person In ds_Table.Tables("Person").Rows
                    Try
                        ' This clears the ck lookup from the last person so this lookup starts
                        ' empty.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period.Replace("'", "''") & "'" &
                            "  and AmountMonth='" & AmountMonth1.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & objRowPerDec("IncomeAuto").ToString().Replace("'", "''") & "'" &
                             " and personID=" & Person("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' An existing key row is updated in add or clear mode, and a missing one is
                    ' inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        'Update
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=?" &
                            " and AmountMonth=? and AmountYear=? and IncomeAuto=?" &
                             " and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=?" &
                            " and AmountMonth=? and AmountYear=? and IncomeAuto=?" &
                             " and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' As in the income branch, the money comes first and PersonID last to
                        ' match the placeholders.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Person("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", AmountMonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", objRowPerDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", Person("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  " &
                       "VALUES(?,?,?,?,?,?) "

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' The insert values follow its column list, starting with PersonID and
                        ' ending with the formatted amount.
                        cExecute.sqlParameter_Value("@p1", "NM", Person("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", AmountMonth1)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", objRowPerDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Person("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next Person
            End If
        Next


        ' The message appears only when both loops finish, because any exception inside them
        ' leaves the method before this point.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
