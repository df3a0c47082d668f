' Copies each person's attendance total into payroll amount rows after the user confirms. GALRAVIO
' reads each person's TAP_DataChie.Total_ into the "Person" table of ds_Table. The source year,
' period and month come from ccmYear, ccmPeriod and mccMonth, and only people whose PRT_DataPay
' flag for the target period is set are read. It then walks the checked rows of the "Incom" and
' "Dec" tables, which must already be loaded with a "ck" column. For every person it inserts or
' updates one PRT_Amount row keyed by target period, month and year (ccmPeriod1, mccMonth1,
' ccmYear1), IncomeAuto and PersonID.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Public Sub GALRAVIO()
        ' The prompt shows the target month, period and year from the controls ending in 1, while
        ' the query below reads its source values from ccmYear, ccmPeriod and mccMonth; answering
        ' No exits before anything is read or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Me.Text & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & CStr(ccmYear1.Value.Year) & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        Dim r_Person As DataRow
        Dim r_Incom As DataRow
        Dim r_Dec As DataRow
        Dim Pe, Mt As String
        Try
            ' Clearing is wrapped in Try so that an error, such as the "Person" table not yet
            ' existing on a first run, is ignored; GetDataset below refills it.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Only period texts "1" to "5" add a flag filter; any other text leaves Wh as it was. Wh
        ' is appended to here, not reset, so it keeps whatever it already held.
        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "

        ' Total_ is aliased as Money, which is the amount written for every item later. The extra
        ' join conditions limit TAP_DataChie to the source year, period and month. Ordering by
        ' PersonCode fixes the order in which people are written.
        sqlStr = LoginTime.sqlPersonName + ",TAP_DataChie.Total_ as Money  " + LoginTime.sqlForm + _
                 "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID" & _
                 " and TAP_DataChie.Year_='" & ccmYear.Value.Year & "' and TAP_DataChie.Period_='" & SqlLiteral(ccmPeriod.Text) & "' and TAP_DataChie.Month_='" & SqlLiteral(mccMonth.Value) & "')" + _
                 LoginTime.L_Wh + " " + " " + Wh + "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        ' Period "2" becomes "02" and month 3 becomes "03". These padded strings serve both as the
        ' lookup key and as the stored values, so they must match the format of existing
        ' PRT_Amount rows.
        Pe = ccmPeriod1.Text.PadLeft(2, "0")
        Mt = CStr(mccMonth1.Value)
        Mt = Mt.PadLeft(2, "0")
        For Each r_Incom In ds_Table.Tables("Incom").Rows
            If r_Incom("ck") = True Then
                For Each r_Person In ds_Table.Tables("Person").Rows
                    Try
                        ' "ck" is cleared before each lookup so a row left from the previous
                        ' person cannot make the count below positive.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(Pe) & "'  and AmountMonth='" & SqlLiteral(Mt) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(r_Incom("IncomeAuto")) & "' and personID=" & r_Person("PersonID") & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A row already stored for this person, item and target period is updated;
                    ' otherwise a new row is inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' If both ckTypeAdd and ckTypeClr are checked, the replace statement wins
                        ' because it is assigned second; with neither checked, cmdsqlStr keeps its
                        ' previous value. Example: stored 500 and Money 120 give 620 in add mode
                        ' and 120 in replace mode.
                        If ckTypeAdd.Checked Then cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        If ckTypeClr.Checked Then cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Parameters are added in the order of the ? markers in the UPDATE: amount
                        ' first, then period, month, year, IncomeAuto and PersonID.
                        cExecute.sqlParameter_Value("@p1", "DO", r_Person("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", Pe)
                        cExecute.sqlParameter_Value("@p3", "NV", Mt)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r_Incom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", r_Person("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        ' Each row is committed on its own, so if a later write throws, the rows
                        ' for earlier people and items stay written and the exception leaves the
                        ' method.
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The INSERT lists PersonID first and the amount last, so its parameter
                        ' order differs from the UPDATE's.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", r_Person("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Pe)
                        cExecute.sqlParameter_Value("@p3", "NV", Mt)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r_Incom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", r_Person("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' Deductions are handled exactly like incomes, keyed by the Dec row's IncomeAuto, so each
        ' person gets the same Money value under every checked income and deduction item.
        For Each r_Dec In ds_Table.Tables("Dec").Rows
            If r_Dec("ck") = True Then
                For Each r_Person In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(Pe) & "'  and AmountMonth='" & SqlLiteral(Mt) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(r_Dec("IncomeAuto")) & "' and personID=" & r_Person("PersonID") & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        If ckTypeClr.Checked = True Then cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", r_Person("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", Pe)
                        cExecute.sqlParameter_Value("@p3", "NV", Mt)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r_Dec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", r_Person("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", r_Person("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Pe)
                        cExecute.sqlParameter_Value("@p3", "NV", Mt)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r_Dec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", r_Person("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Reached only when every insert and update in both loops has committed without an
        ' exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
End Class
