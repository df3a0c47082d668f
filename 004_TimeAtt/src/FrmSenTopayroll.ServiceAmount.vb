' Transfers each employee's monthly service amount into the payroll amount table for a chosen
' period. Fservice loads one amount per person from TMP_Service into the "Person" table of
' ds_Table, then walks every ticked income row ("Incom") and every ticked deduction row ("Dec").
' For each pair it either updates or inserts a PRT_Amount row keyed by period, month, year,
' IncomeAuto and PersonID. The form-level Wh filter, CFU, Case_ and the ckTypeAdd/ckTypeClr check
' boxes all steer which rows are read and how existing amounts are changed.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports ClosedXML.Excel
Imports TimeAtt.FormatStringClass

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

#Region "Moneyduty"

    ''' <summary>
    ''' Runs in three stages: confirm with the user, build and run one query that fills "Person"
    ''' with a Money_Service column, then upsert that amount once per ticked income or deduction
    ''' item for every person returned.
    ''' </summary>
    Public Sub Fservice()
        Dim dr As DataRow
        Dim mPeriod As String
        Dim mMonth As String
        ' The prompt shows the target month, period and year taken from mccMonth1, ccmPeriod1 and
        ' ccmYear1, which are the same controls later written into PRT_Amount; answering No leaves
        ' the database untouched.
        If MessageBox.Show(ModulClass.TMsg.คุณต้องการที่จะโอน & " Service " & ModulClass.TMsg.เดือน & " " & mccMonth1.Text & "  " & ModulClass.TMsg.งวด & "  " & ccmPeriod1.Text & "  " & ModulClass.TMsg.ปี & " " & ccmYear1.Value.Year & " " & ModulClass.TMsg.ส่งระบบเงินเดือนใช่หรือไม่, ModulClass.TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Empties the "Person" table so rows from an earlier run are not transferred again; any
        ' exception here is swallowed, so the method carries on even if the table cannot be
        ' cleared.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Wh is extended in place rather than rebuilt, so whatever filter text it already holds
        ' stays in the WHERE clause; only period values 1 to 5 add a PRT_DataPay.PeriodN=1
        ' condition, and any other text adds none.
        If ccmPeriod1.Text = "1" Then Wh = Wh & " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh = Wh & " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh = Wh & " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh = Wh & " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh = Wh & " and PRT_DataPay.Period5=1 "

        ' For this process type, CFU picks the sign of the amount: CFU = 1 keeps only people whose
        ' Money_Service is above zero, and any other CFU value keeps only those below zero, so
        ' zero amounts are never transferred in this branch.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            If CFU = 1 Then
                ModulClass.sqlStr = M_Declared.LoginTime.sqlPersonName & ",Money_Service  " & M_Declared.LoginTime.sqlForm & _
                 "  INNER JOIN  PRT_DataPay ON " & _
                 " PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
                 " INNER JOIN  TMP_Service  ON (PNT_Person.PersonID =  TMP_Service.PersonID and TMP_Service.Y_Service=" & ccmYear.Value.Year & " and  TMP_Service.M_Service=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & _
                 " " & " " & Wh & " and Money_Service > 0  " & _
                 "  Order by PNT_Person.PersonCode"
            Else
                ' Same query as above except for the sign test, so a person with a negative
                ' service amount is only picked up on this path.
                ModulClass.sqlStr = M_Declared.LoginTime.sqlPersonName & ",Money_Service  " & M_Declared.LoginTime.sqlForm & _
                 "  INNER JOIN  PRT_DataPay ON " & _
                 " PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
                 " INNER JOIN  TMP_Service  ON (PNT_Person.PersonID =  TMP_Service.PersonID and TMP_Service.Y_Service=" & ccmYear.Value.Year & " and  TMP_Service.M_Service=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & _
                 " " & " " & Wh & " and Money_Service < 0 " & _
                 "  Order by PNT_Person.PersonCode"
            End If

        Else
            ' Every other process type transfers all rows that match the join, including zero and
            ' negative amounts.
            ModulClass.sqlStr = M_Declared.LoginTime.sqlPersonName & ",Money_Service  " & M_Declared.LoginTime.sqlForm & _
               "  INNER JOIN  PRT_DataPay ON " & _
               " PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
               " INNER JOIN  TMP_Service  ON (PNT_Person.PersonID =  TMP_Service.PersonID and TMP_Service.Y_Service=" & ccmYear.Value.Year & " and  TMP_Service.M_Service=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & _
               " " & " " & Wh & "  " & _
               "  Order by PNT_Person.PersonCode"
        End If
        ' Runs after the queries above and replaces whichever one was built, so for this database
        ' case with Case_ = 102, MoneySos is read instead but keeps the Money_Service name the
        ' later loops rely on.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = E_TigerTypeCase.ORChids_Belbelio Then
            If Case_ = 102 Then
                ModulClass.sqlStr = M_Declared.LoginTime.sqlPersonName & ",MoneySos as Money_Service  " & M_Declared.LoginTime.sqlForm & _
              "  INNER JOIN  PRT_DataPay ON " & _
              " PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
              " INNER JOIN  TMP_Service  ON (PNT_Person.PersonID =  TMP_Service.PersonID and TMP_Service.Y_Service=" & ccmYear.Value.Year & " and  TMP_Service.M_Service=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & _
              " " & " " & Wh & "  " & _
              "  Order by PNT_Person.PersonCode"
            End If
        End If

        ' The TMP_Service join takes its month and year from mccMonth and ccmYear, while the
        ' written period uses mccMonth1 and ccmYear1, so the source and target months can differ.
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Person", False)

        ' Period and month are stored as two-character text: period "1" becomes "01" and month 3
        ' becomes "03", and the existence check and the writes must use the same padded form to
        ' find the same row.
        mPeriod = ccmPeriod1.Text.PadLeft(2, "0"c)
        mMonth = mccMonth1.Value
        mMonth = mMonth.PadLeft(2, "0"c)
        ' Only income rows whose ck column is True are transferred, and each one is written for
        ' every person, so two ticked items give each person two PRT_Amount rows with the same
        ' amount.
        For Each drincom As DataRow In ds_Table.Tables("Incom").Rows
            If drincom("ck") = True Then
                For Each dr In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' Checks whether a row already exists for this person, period, month, year and
                    ' item, which decides between UPDATE and INSERT below.
                    ModulClass.sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(mPeriod) & "'  and AmountMonth='" & SqlText(mMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(drincom("IncomeAuto")) & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Add mode adds to the stored amount, for example 1200 plus a service
                        ' amount of 500 gives 1700, while clear mode replaces it with 500; if both
                        ' boxes are ticked the clear statement wins because it is assigned last.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?  " & _
                            " Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?  " & _
                            " Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        ' The statement uses positional ? markers, so the parameters must be added
                        ' in the order they appear: amount first, then the five key columns
                        ' matching the WHERE clause.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", dr("Money_Service"))
                        cExecute.sqlParameter_Value("@p2", "NV", mPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drincom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr("PersonID"))
                        ' Each person's write runs in its own transaction and is committed at
                        ' once, so an error part way through keeps every row already written.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ' No row exists yet, so a new one is inserted with the service amount as
                        ' its first value, whatever the add or clear setting.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ModulClass.cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                        " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = ModulClass.cmdsqlStr
                        cExecute.cmdConnection()
                        ' For the INSERT the column list starts with PersonID, so here PersonID is
                        ' bound first and the amount last, the reverse of the UPDATE order.
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", mPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drincom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", dr("Money_Service"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        '---------------
        For Each drincom As DataRow In ds_Table.Tables("Dec").Rows
            ' Deduction items go through the same upsert as income items, writing the same
            ' Money_Service value under each ticked deduction's IncomeAuto.
            If drincom("ck") = True Then
                For Each dr In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' Same existence check as for income, keyed on the deduction item's
                    ' IncomeAuto, so an income and a deduction item never share a row unless their
                    ' IncomeAuto values are equal.
                    ModulClass.sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(mPeriod) & "'  and AmountMonth='" & SqlText(mMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(drincom("IncomeAuto")) & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?  " & _
                            " Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?  " & _
                            " Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", dr("Money_Service"))
                        cExecute.sqlParameter_Value("@p2", "NV", mPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drincom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dr("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ModulClass.cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                        " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = ModulClass.cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", mPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", mMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drincom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", dr("Money_Service"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Shown once after both loops finish, whether or not any person or ticked item was found.
        MessageBox.Show(ModulClass.TMsg.เสร็จเรียบร้อย)

    End Sub

#End Region
End Class
