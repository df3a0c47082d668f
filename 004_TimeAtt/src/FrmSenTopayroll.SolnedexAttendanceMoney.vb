' Copies each person's attendance money into payroll amount records for one chosen month, period
' and year. Solnedex asks the user to confirm, then loads into the form's ds_Table "Person" table
' the people flagged in PRT_DataPay, along with their money from TAP_DataChie. It then walks every
' ticked row of the "Incom" and "Dec" tables. For each such row and each person, it looks up
' PRT_Amount by period, month, year, IncomeAuto and person, and updates the amount when a row
' exists or inserts one otherwise. Form-level ds_Table, da_Table, sqlStr, Wh, cmdsqlStr and
' cExecute carry state between these steps.
Imports Janus.Windows.GridEX
Imports MiroNia
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.SqlClient
Imports ClosedXML.Excel
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Sub Solnedex()
        Dim drField As DataRow
        ' Answering No returns before any query or write. The prompt shows the period, month and
        ' year taken from the same controls the writes use.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " " & New_DaTA & "   " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' Emptying Person before reloading stops rows from an earlier run being transferred
            ' again. Any exception here is swallowed, for example when the table does not exist
            ' yet on the first run.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Limits people to those flagged in PRT_DataPay for the chosen period. Only the texts 1 to
        ' 5 add a clause, so any other text adds no period filter.
        If ccmPeriod1.Text = "1" Then Wh += " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh += " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh += " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh += " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh += " and PRT_DataPay.Period5=1 "


        ' Each person row gets a Money column from TAP_DataChie, matched on the year, period and
        ' month of ccmYear, ccmPeriod and mccMonth. People with no matching TAP_DataChie row are
        ' dropped by the inner join.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataChie.Money_ as Money  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID" & _
        "  INNER JOIN  TAP_DataChie ON" & _
        " (PNT_Person.PersonID =  TAP_DataChie.PersonID and TAP_DataChie.Year_='" & _
        ccmYear.Value.Year & "' and TAP_DataChie.Period_='" & SqlText(ccmPeriod.Text) & "' and TAP_DataChie.Month_='" & SqlText(mccMonth.Value) & "')" & _
        LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Dim C_period, C_month As String
        ' Period and month are kept as two-character text, so period 3 becomes "03" and month 7
        ' becomes "07". The same padded values serve both the lookup and the write, so the keys
        ' match.
        C_period = ccmPeriod1.Text.PadLeft(2, "0")
        C_month = Me.mccMonth1.Value
        C_month = C_month.PadLeft(2, "0")
        ' Only items whose ck column is ticked are transferred, and each ticked item is written
        ' once for every loaded person.
        For Each drFields As DataRow In ds_Table.Tables("Incom").Rows
            If drFields("ck") = True Then

                For Each drField In ds_Table.Tables("Person").Rows
                    Try
                        ' Emptying ck before each lookup makes the row count below reflect only
                        ' this person and item.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' A row already present for this period, month, year, item and person decides
                    ' between the update and the insert branches.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(C_period) & "'  and AmountMonth='" & SqlText(C_month) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(drFields("IncomeAuto")) & "' and personID=" & drField("PersonID") & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ' Each write runs in its own transaction and is committed immediately, so
                        ' people written before an error stay written.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the money is added to the stored amount: 500 stored plus
                        ' 200 gives 700. With ckTypeClr the stored amount is replaced, giving 200.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"

                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' Parameters bind by position to the ? markers, so the money must come
                        ' first here and the five keys follow in the order of the WHERE clause.
                        cExecute.sqlParameter_Value("@p1", "DO", drField("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", C_period)
                        cExecute.sqlParameter_Value("@p3", "NV", C_month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drFields("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", drField("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)" & _
                        "  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' In the insert the person ID comes first and the money last, following
                        ' the column list, which is the reverse of the update's order.
                        cExecute.sqlParameter_Value("@p1", "NM", drField("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", C_period)
                        cExecute.sqlParameter_Value("@p3", "NV", C_month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drFields("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", drField("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Deduction items go through the same lookup, add-or-replace and insert steps as income
        ' items. They write to the same PRT_Amount table, keyed by their own IncomeAuto.
        For Each drFields As DataRow In ds_Table.Tables("Dec").Rows
            If drFields("ck") = True Then

                For Each drField In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(C_period) & "'  and AmountMonth='" & SqlText(C_month) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(drFields("IncomeAuto")) & "' and personID=" & drField("PersonID") & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"

                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "DO", drField("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", C_period)
                        cExecute.sqlParameter_Value("@p3", "NV", C_month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drFields("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", drField("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)" & _
                        "  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "NM", drField("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", C_period)
                        cExecute.sqlParameter_Value("@p3", "NV", C_month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drFields("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", drField("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Reached only after every ticked item has been written for every person. Write errors are
        ' not caught, so an exception ends the transfer before this message appears.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub
End Class
