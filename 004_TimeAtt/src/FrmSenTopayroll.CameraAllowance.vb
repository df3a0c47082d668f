' Copies each person's money from TAP_TDKCAMERAProcess into the payroll table PRT_Amount once the
' user confirms. FCamera first loads every matching person together with their Money into the
' "Person" table of ds_Table. It then walks the checked items of the "Incom" table and then the
' checked items of the "Dec" table. For each pair of item and person it looks for an existing
' PRT_Amount row, updates that row if found, and otherwise inserts a new one. Each write runs and
' commits in its own short transaction.
Imports System.Data.SqlClient

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Public Sub FCamera()

        ' Answering No leaves before any table is cleared or written. The prompt shows the target
        ' month, period and year that the writes below will use.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " " & TMsg.ค่ากล้อง & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & CStr(ccmYear1.Value.Year) & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
            Exit Sub
        End If


        ' Empties "Person" so rows from an earlier run do not mix with this query. Any exception
        ' here is swallowed, for instance when the table does not exist yet.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        ' Only the period texts "1" to "5" add a flag filter on PRT_DataPay. Any other text adds
        ' nothing, and the clause is appended to whatever Wh already holds.
        If ccmPeriod1.Text = "1" Then
            Wh += " and PRT_DataPay.Period1=1 "
        End If
        If ccmPeriod1.Text = "2" Then
            Wh += " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod1.Text = "3" Then
            Wh += " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod1.Text = "4" Then
            Wh += " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod1.Text = "5" Then
            Wh += " and PRT_DataPay.Period5=1 "
        End If
        ' The source rows are chosen by ccmYear, ccmPeriod and mccMonth, while every write below
        ' uses ccmYear1, ccmPeriod1 and mccMonth1. The INNER JOINs drop any person who lacks a
        ' PRT_DataPay row or a process row for that year, period and month.
        sqlStr = LoginTime.sqlPersonName & ",TAP_TDKCAMERAProcess.Money  " & LoginTime.sqlForm & _
        "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  INNER JOIN  TAP_TDKCAMERAProcess ON (PNT_Person.PersonID =  TAP_TDKCAMERAProcess.PersonID and TAP_TDKCAMERAProcess.Year_='" & CStr(ccmYear.Value.Year) & "' and TAP_TDKCAMERAProcess.Period_='" & SqlText(ccmPeriod.Text) & "' and TAP_TDKCAMERAProcess.Month_='" & SqlText(mccMonth.Value) & "')" _
        & LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Padding makes the key text two characters long, so period "3" becomes "03" and month "7"
        ' becomes "07". Longer values are left as they are.
        Dim P As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim M As String = mccMonth1.Value
        M = M.PadLeft(2, "0")
        ' Every checked item is written for every loaded person, so 2 checked items and 10 persons
        ' give 20 lookups and 20 writes.
        For Each rowI As DataRow In ds_Table.Tables("Incom").Rows
            If rowI("ck") = True Then
                For Each rowP As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ' "ck" is cleared before each lookup so that its row count reflects only
                        ' the current person and item.
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    ' The lookup uses the same five key columns that the UPDATE matches on, so a
                    ' hit here means the UPDATE will find at least one row.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(P) & "' " & _
                            " and AmountMonth='" & SqlText(M) & "' and AmountYear='" & CStr(ccmYear1.Value.Year) & "' and IncomeAuto='" & SqlText(rowI("IncomeAuto")) & "' and personID=" & rowP("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the Money is added to the stored amount; with ckTypeClr
                        ' it replaces it. For example, stored 500 and Money 200 gives 700 with
                        ' ckTypeAdd and 200 with ckTypeClr. If both boxes are checked, the
                        ' ckTypeClr statement wins because it is assigned last.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The parameter calls follow the order of the ? marks, with the money
                        ' first and then the five key values. Reordering these calls would bind
                        ' values to the wrong columns.
                        cExecute.sqlParameter_Value("@p1", "DO", rowP("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", P)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", CStr(ccmYear1.Value.Year))
                        cExecute.sqlParameter_Value("@p5", "NV", rowI("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowP("PersonID"))
                        ' Each write commits on its own, so an exception partway through leaves
                        ' the persons already processed written.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " _
                                    & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' In the INSERT the order is reversed compared with the UPDATE: PersonID
                        ' comes first and the money comes last, matching the column list.
                        cExecute.sqlParameter_Value("@p1", "NM", rowP("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", P)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowI("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rowP("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If
        Next
        ' The same lookup-then-write runs for each checked "Dec" item. The person's Money is
        ' stored unchanged under that item's IncomeAuto.
        For Each rowI As DataRow In ds_Table.Tables("Dec").Rows
            If rowI("ck") = True Then
                For Each rowP As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(P) & "' " & _
                            " and AmountMonth='" & SqlText(M) & "' and AmountYear='" & CStr(ccmYear1.Value.Year) & "' and IncomeAuto='" & SqlText(rowI("IncomeAuto")) & "' and personID=" & rowP("PersonID")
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
                        cExecute.sqlParameter_Value("@p1", "DO", rowP("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", P)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", CStr(ccmYear1.Value.Year))
                        cExecute.sqlParameter_Value("@p5", "NV", rowI("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rowP("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " _
                                    & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "NM", rowP("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", P)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rowI("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rowP("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If
        Next

        ' The message appears only after both loops finish without an exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
