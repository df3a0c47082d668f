' Transfers per-person amounts into payroll after a confirmation prompt. It reads each person's
' TAP_DataChie.Total_ as Money into the "Person" table. For every checked row of the "Incom" and
' then the "Dec" table, it writes that Money into PRT_Amount under the chosen period, month and
' year. An existing row is updated (added to or replaced), and a missing one is inserted. It
' relies on form state set up elsewhere: ds_Table, da_Table, Wh, sqlStr, cmdsqlStr, cExecute and
' the period/month/year controls.
Option Strict Off
Imports System.Data.SqlClient
Imports System.IO.StreamWriter
Imports Ionic.Zip
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole transfer, using the form's shared sqlStr and cmdsqlStr fields as scratch for
    ''' each query and command.
    ''' </summary>
    Sub Sus()

        ' Answering No leaves the database untouched. The prompt shows the target month, period
        ' and year taken from the "1" controls.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินพิเศษการทำโอทีวันปกติ ครบ ต่อสัปดาห์ " & _
                           TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub

        ' Clearing can throw when "Person" does not exist yet, for example on the first run, and
        ' the empty Catch lets the method carry on to reload it.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' At most one of these five lines matches: period "3" appends "and PRT_DataPay.Period3=1".
        ' Any text outside 1–5 adds no period filter. The condition is appended to whatever Wh
        ' already holds.
        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "

        ' The source rows are chosen with ccmYear, ccmPeriod and mccMonth, while the rows written
        ' below use ccmYear1, ccmPeriod1 and mccMonth1, so source and target periods can differ.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataChie.Total_ as Money  " & LoginTime.sqlForm & "" & _
            "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
            " INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and TAP_DataChie.Year_='" & ccmYear.Value.Year & "' and TAP_DataChie.Period_='" & SqlLiteral(ccmPeriod.Text) & "' and TAP_DataChie.Month_='" & SqlLiteral(mccMonth.Value) & "')" & LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"

        ' Fills ds_Table.Tables("Person") with one row per matched person, ordered by PersonCode.
        ' Each row carries the Money column used in every write below.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Dim _p As String
        Dim _m As String
        ' PRT_Amount keys period and month as two-character text, so period "1" becomes "01".
        _p = ccmPeriod1.Text.PadLeft(2, "0"c)

        ' A month value of 3 becomes "3" and then "03" after padding.
        _m = mccMonth1.Value
        _m = _m.PadLeft(2, "0"c)

        ' Only rows whose ck column is True are transferred. Each one pairs with every person, so
        ' 2 checked items and 50 people make 100 writes.
        For Each I As DataRow In ds_Table.Tables("Incom").Rows
            If I("ck") = True Then
                For Each R As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ' "ck" is reused as a scratch table for each existence check. Clearing it
                        ' first makes Rows.Count reflect only this person and item.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' Looks for an existing PRT_Amount row with the same period, month, year,
                    ' IncomeAuto and person, which decides between update and insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(_p) & "'  and AmountMonth='" & SqlLiteral(_m) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(I("IncomeAuto")) & "' and personID=" & SqlLiteral(R("PersonID")) & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' ckTypeAdd adds Money to the stored amount, for example 500 + 200 = 700.
                        ' ckTypeClr overwrites it with 200. If both are checked, the later
                        ' assignment, the overwrite, wins.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Placeholders are positional "?", so these calls must stay in placeholder
                        ' order: Money first, then the five key values.
                        cExecute.sqlParameter_Value("@p1", "DO", R("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", _p)
                        cExecute.sqlParameter_Value("@p3", "NV", _m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", I("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", R("Personid"))
                        ' Each person's write gets its own transaction and commit. An exception
                        ' partway through leaves the persons already processed committed and is
                        ' not caught here.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ' No matching row exists, so one is inserted.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' In the INSERT the column list puts PersonID first and AmountMoney last,
                        ' so the parameter order is reversed relative to the UPDATE.
                        cExecute.sqlParameter_Value("@p1", "NM", R("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", _p)
                        cExecute.sqlParameter_Value("@p3", "NV", _m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", I("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", R("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If
        Next

        ' Same procedure for the checked rows of the "Dec" table. It writes the same Money from
        ' each person row under each checked item's IncomeAuto.
        For Each I As DataRow In ds_Table.Tables("Dec").Rows
            If I("ck") = True Then
                For Each R As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(_p) & "'  and AmountMonth='" & SqlLiteral(_m) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(I("IncomeAuto")) & "' and personID=" & SqlLiteral(R("PersonID")) & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", R("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", _p)
                        cExecute.sqlParameter_Value("@p3", "NV", _m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", I("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", R("Personid"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", R("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", _p)
                        cExecute.sqlParameter_Value("@p3", "NV", _m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", I("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", R("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Reached only when every write succeeded, because an exception from any write ends the
        ' method before this message.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
