' Transfers shift allowance amounts into payroll after the user confirms. The method first loads,
' into the Person table, everyone with a positive Money_ in TAP_Shift_LanleNex for the selected
' period. It then writes one PRT_Amount row per person for every checked item in the Incom and Dec
' tables. Each row is keyed by period, month, year, IncomeAuto and PersonID. An existing row is
' either added to or overwritten, depending on ckTypeAdd and ckTypeClr, and a missing row is
' inserted.
Imports System.Data

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _ShiftCan()
        ' Answering No leaves every table untouched, because nothing is read or written before
        ' this prompt.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & ModulClass.New_DaTA & " " & TMsg.เดือน & " " & Me.mccMonth1.Text & "  " & TMsg.งวด & "  " & Me.ccmPeriod1.Text & "  " & TMsg.ปี & " " & Me.ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' Empties Person so that the query below starts from a blank table. Any error raised
            ' while clearing is swallowed.
            Me.ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch es As Exception
        End Try

        ' Only one branch can match the period text, narrowing people to those flagged for that
        ' period in PRT_DataPay. Text outside 1 to 5 adds no filter. The clause is appended to the
        ' shared Me.Wh.
        If Me.ccmPeriod1.Text = "1" Then
            Me.Wh = Me.Wh & " and PRT_DataPay.Period1=1 "
        End If
        If Me.ccmPeriod1.Text = "2" Then
            Me.Wh = Me.Wh & " and PRT_DataPay.Period2=1 "
        End If
        If Me.ccmPeriod1.Text = "3" Then
            Me.Wh = Me.Wh & " and PRT_DataPay.Period3=1 "
        End If
        If Me.ccmPeriod1.Text = "4" Then
            Me.Wh = Me.Wh & " and PRT_DataPay.Period4=1 "
        End If
        If Me.ccmPeriod1.Text = "5" Then
            Me.Wh = Me.Wh & " and PRT_DataPay.Period5=1 "
        End If
        ' Shift rows are joined on year, month and period and kept only where Money_ is above
        ' zero, so people with no allowance are never written. Money_ is exposed as BackPay, which
        ' becomes the amount written for every item.
        sqlStr = LoginTime.sqlPersonName & ",Money_  as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr += (" INNER JOIN  TAP_Shift_LanleNex  ON (PNT_Person.PersonID =  TAP_Shift_LanleNex.PersonID and  TAP_Shift_LanleNex.Y ='" & Me.ccmYear.Value.Year & "' and  TAP_Shift_LanleNex.M='" & Me.mccMonth.Value & "' And TAP_Shift_LanleNex.P = '" & Me.ccmPeriod1.Text.Replace("'", "''") & "'  and TAP_Shift_LanleNex.Money_ >0     )" & LoginTime.L_Wh & " " & " " & Me.Wh & " Order by PNT_Person.PersonCode")
        Me.da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim Dt1 As DataRow, Dt2 As DataRow

        ' Pads the period to two characters to match AmountPeriod, so "3" becomes "03", while "12"
        ' stays "12".
        Dim p As String = Me.ccmPeriod1.Text.PadLeft(2, "0"c)
        ' Pads the month the same way, so month 7 is stored as "07".
        Dim M As String = Me.mccMonth1.Value
        M = M.PadLeft(2, "0"c)

        ' Each checked income item is crossed with each loaded person. Two checked items and ten
        ' people give twenty separate writes.
        For Each Dt1 In Me.ds_Table.Tables("Incom").Rows
            If Dt1("ck") = True Then
                For Each Dt2 In Me.ds_Table.Tables("Person").Rows
                    Try
                        ' Clears the ck table before each lookup so that its row count reflects
                        ' only the current person and item.
                        Me.ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch e As Exception
                    End Try

                    ' Checks whether a PRT_Amount row already exists for this exact period, month,
                    ' year, item and person.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & p.Replace("'", "''") & "'  and AmountMonth='" & M & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & Dt1("IncomeAuto") & "' and personID=" & Dt2("PersonID")

                    Me.da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' An existing row is updated instead of inserted. ckTypeAdd adds BackPay to
                    ' the stored amount, turning 100 plus 50 into 150, while ckTypeClr replaces it
                    ' with 50.
                    If Me.ds_Table.Tables("ck").Rows.Count > 0 Then
                        ' Each write runs in its own connExecute and transaction and is committed
                        ' on its own. A failure partway through therefore leaves the earlier rows
                        ' already stored.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If Me.ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If Me.ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The ? markers are filled in order, so the amount comes first here and
                        ' PersonID last, matching the UPDATE text. The amount is formatted with
                        ' CkDigi.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Dt2("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Dt1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", Dt2("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The insert lists PersonID first and the amount last, which is why the
                        ' parameter order below differs from the update branch.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", Dt2("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Dt1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Dt2("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If
        Next
        ' Deduction items follow the same path as income items, with the same key, the same
        ' add-or-replace choice and the same BackPay amount per person.
        For Each Dt1 In Me.ds_Table.Tables("Dec").Rows
            If Dt1("ck") = True Then
                For Each Dt2 In Me.ds_Table.Tables("Person").Rows

                    Try
                        Me.ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch e As Exception
                    End Try

                    ' Performs the same existence lookup as the income loop, keyed by the
                    ' deduction's IncomeAuto.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & p.Replace("'", "''") & "'  and AmountMonth='" & M & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & Dt1("IncomeAuto") & "' and personID=" & Dt2("PersonID")
                    Me.da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If Me.ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If Me.ckTypeAdd.Checked = True Then
                            ' Deductions are written as positive BackPay values here, just like
                            ' income.
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If Me.ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Dt2("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Dt1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", Dt2("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Inserts a new deduction row when the lookup found none, binding its
                        ' parameters in the column order of the INSERT.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", Dt2("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", M)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Dt1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Dt2("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Shown only after both loops finish. An exception in any write ends the method before
        ' this point.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
