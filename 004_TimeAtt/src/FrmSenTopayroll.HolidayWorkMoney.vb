' Copies each listed person's amount from TAP_DataChie into the payroll table PRT_Amount for a
' chosen period, month and year. Velvatra first asks for confirmation. It then loads the people
' paid in the target period, with their amounts, into the "Person" table of ds_Table. For every
' checked row of the "Incom" and "Dec" tables, it pairs that row's IncomeAuto code with each
' person and either inserts a PRT_Amount row or updates the existing one, adding to or replacing
' the stored money. The form fields ds_Table, Wh, sqlStr, cmdsqlStr and cExecute carry state
' between these steps.
Imports ShareClass.ReportClass
Imports System.Data.SqlClient
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Sub Velvatra()

        ' Answering No returns before any query runs, so the database is left untouched. Any other
        ' answer proceeds with the transfer.
        If (MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินพิเศษ ค่าทำงานวันหยุด " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If


        ' The empty Catch lets the run continue when clearing fails. For example, Tables("Person")
        ' returns Nothing before the table has ever been filled.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Only period text "1" to "5" narrows the query. For example, "3" appends " and
        ' PRT_DataPay.Period3=1 ", which keeps only people flagged for pay period 3. Any other
        ' text adds nothing. Each clause is appended to whatever Wh already holds.
        If ccmPeriod1.Text = "1" Then Wh = Wh & " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh = Wh & " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh = Wh & " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh = Wh & " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh = Wh & " and PRT_DataPay.Period5=1 "

        ' The source amounts are filtered by ccmYear, ccmPeriod and mccMonth. The destination rows
        ' use ccmYear1, ccmPeriod1 and mccMonth1, so the source and target periods are picked on
        ' separate controls. Text values have their single quotes doubled before being placed in
        ' the SQL.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataChie.Money_ as Money  " & LoginTime.sqlForm &
                 "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " &
                 "INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and TAP_DataChie.Year_='" & ccmYear.Value.Year & "' and TAP_DataChie.Period_='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_DataChie.Month_='" & Replace(mccMonth.Value & "", "'", "''") & "')" & LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Dim Token As String

        Dim Per_Token As String
        ' Period "1" becomes "01" and month 7 becomes "07". These padded strings serve as both the
        ' lookup key and the stored values, so they must match the format of existing PRT_Amount
        ' rows.
        Dim peri As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim mon As String = mccMonth1.Value
        mon = mon.PadLeft(2, "0"c)


        ' Only rows whose ck column is True are transferred. Each checked code is written for
        ' every person, so 2 checked codes and 30 people give 60 lookups and 60 writes.
        For Each rowIncom As DataRow In ds_Table.Tables("Incom").Rows
            If rowIncom("ck") = True Then
                For Each rowP As DataRow In ds_Table.Tables("Person").Rows


                    ' "ck" is cleared before each lookup so that rows left from the previous
                    ' person or code do not count toward the existence test below.
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    ' A PRT_Amount row is identified by period, month, year, IncomeAuto and person
                    ' together. Any match sends the flow to the update branch.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Replace(peri, "'", "''") &
                             "'  and AmountMonth='" & Replace(mon, "'", "''") & "' and AmountYear='" &
                             ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(rowIncom("IncomeAuto") & "", "'", "''") & "' and personID=" &
                             rowP("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ' Each write runs in its own transaction and is committed at once. If a
                        ' later write fails, earlier people's rows stay saved.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' When both boxes are checked, the replace statement wins because it is
                        ' assigned last.
                        If ckTypeAdd.Checked Then

                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " &
                                        "  Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If

                        If ckTypeClr.Checked Then

                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " &
                                      "  Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The parameters are added in the same order as the ? markers, with the
                        ' money first for SET and then the five WHERE keys. With a stored 1000 and
                        ' a Money of 500, ckTypeAdd gives 1500 and ckTypeClr gives 500.
                        cExecute.sqlParameter_Value("@p1", "DO", rowP("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", peri)
                        cExecute.sqlParameter_Value("@p3", "NV", mon)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowP("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The insert's column order puts PersonID first and money last. The
                        ' parameter calls below follow that order, unlike the update's order.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", rowP("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", peri)
                        cExecute.sqlParameter_Value("@p3", "NV", mon)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rowP("Money"))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If



                Next
            End If
        Next
        ' The "Dec" loop repeats the "Incom" logic exactly, with the same lookup, add-or-replace
        ' choice and insert. It writes each person's Money value unchanged under the Dec row's
        ' IncomeAuto code.
        For Each rowDec As DataRow In ds_Table.Tables("Dec").Rows
            If rowDec("ck") = True Then
                For Each rowP As DataRow In ds_Table.Tables("Person").Rows


                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Replace(peri, "'", "''") &
                             "'  and AmountMonth='" & Replace(mon, "'", "''") & "' and AmountYear='" &
                             ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(rowDec("IncomeAuto") & "", "'", "''") & "' and personID=" &
                             rowP("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked Then

                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " &
                                        "  Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If

                        If ckTypeClr.Checked Then

                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " &
                                      "  Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", rowP("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", peri)
                        cExecute.sqlParameter_Value("@p3", "NV", mon)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowP("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", rowP("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", peri)
                        cExecute.sqlParameter_Value("@p3", "NV", mon)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rowP("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If


                Next
            End If

        Next
        ' Reached only after every loop finishes. An exception from a lookup or write leaves the
        ' method before this message appears.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub


End Class
