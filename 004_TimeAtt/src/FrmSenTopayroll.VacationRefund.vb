' Moves per-person money from Tmp_SummerCutMove into PRT_AMount for the period, month and year
' chosen on the form. summer_tranfer asks for confirmation and builds the "Person" table by
' joining people with PRT_DataPay and Tmp_SummerCutMove, filtered by the chosen period flag and
' cut date. For every checked row of the "Incom" and "Dec" tables, and each loaded person, it
' looks up the PRT_AMount row keyed by period, month, year, IncomeAuto and PersonID. It then
' updates that row, adding to or replacing its amount, or inserts a new one. Each write is
' committed on its own, so rows already written stay written if a later step throws.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

#Region "Summer"
    Sub summer_tranfer()
        Dim Item_3amount As DataRow, Item_4SummerMove As DataRow
        ' Answering No leaves before any table is cleared or any row is written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินคืนพ้กร้อนคงเหลือ " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The empty Catch lets the first run go on when "Person" is not yet in the dataset, since
        ' looking up a missing table name returns Nothing and Clear then throws.
        Try : ds_Table.Tables("Person").Clear() : Reset()
        Catch ex As Exception : End Try
        ' Only the texts "1" to "5" add a condition, tying the period flag column to that number
        ' and the cut date to ccmYear. Any other text adds no period or date filter.
        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccmYear.Value.Date) & "'   " 'เลือก
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccmYear.Value.Date) & "'   " 'เลือก
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccmYear.Value.Date) & "'   " 'เลือก
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccmYear.Value.Date) & "'   " 'เลือก
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccmYear.Value.Date) & "'   " 'เลือก
        ' Money is the alias for Tmp_SummerCutMove.Money_ that both loops read as
        ' Item_3amount("Money"). A person with several matching cut rows appears once for each of
        ' them.
        sqlStr = LoginTime.sqlPersonName & ",Tmp_SummerCutMove.Money_  Money  " & LoginTime.sqlForm & _
                 "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " & _
                 "INNER JOIN  Tmp_SummerCutMove  ON " & _
                 "(PNT_Person.PersonID =  Tmp_SummerCutMove.PersonID  )" & _
                 LoginTime.L_Wh & "  " & Wh & "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        '-------------------
        Dim sdM As String = ccmPeriod1.Text.PadLeft(2, "0")
        ' Month 7 becomes "07" after padding. The year in the key comes from ccmYear1, not from
        ' ccmYear, which is used for the cut date.
        Dim m As String = mccMonth1.Value
        m = m.PadLeft(2, "0")
        ' "Incom" is read here but filled elsewhere. Only rows whose ck column is True are posted.
        For Each Item_4SummerMove In ds_Table.Tables("Incom").Rows
            If Item_4SummerMove("ck") = True Then
                For Each Item_3amount In ds_Table.Tables("Person").Rows
                    ' Emptying "ck" before each lookup keeps an earlier person's match from being
                    ' counted for this one.
                    Try : ds_Table.Tables("ck").Clear() : Reset()
                    Catch ex As Exception : End Try
                    ' These five values form the key that decides between update and insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & sdM & "'" & _
                            "  and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & _
                            "' and IncomeAuto='" & Item_4SummerMove("IncomeAuto") & "' and personID=" & Item_3amount("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' In add mode an existing 500 with Money 200 becomes 700.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Item_3amount("Money") & "   " & _
                                    "Where AmountPeriod='" & sdM & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & _
                                    "' and IncomeAuto='" & Item_4SummerMove("IncomeAuto") & "' and personID=" & Item_3amount("PersonID")
                        End If
                        ' In clear mode the same row becomes 200. This assignment comes after the
                        ' add one, so it wins when both boxes are checked.
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Item_3amount("Money") & "   " & _
                                    "Where AmountPeriod='" & sdM & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & _
                                    "' and IncomeAuto='" & Item_4SummerMove("IncomeAuto") & "' and personID=" & Item_3amount("PersonID")
                        End If
                        ' Each statement runs in its own transaction, committed before the next
                        ' person is handled.
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The ? placeholders are filled by position, so the six parameters below
                        ' must be added in the order of the column list.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  " & _
                            "VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", Item_3amount("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", sdM)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Item_4SummerMove("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Item_3amount("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Checked "Dec" rows are posted to PRT_AMount exactly as income rows are. Only their
        ' IncomeAuto differs, and the person's Money is written unchanged, not negated.
        For Each Item_4SummerMove In ds_Table.Tables("Dec").Rows
            If Item_4SummerMove("ck") = True Then
                For Each Item_3amount In ds_Table.Tables("Person").Rows
                    Try : ds_Table.Tables("ck").Clear() : Reset()
                    Catch ex As Exception : End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & sdM & "'" & _
                            "  and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & _
                            "' and IncomeAuto='" & Item_4SummerMove("IncomeAuto") & "' and personID=" & Item_3amount("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Item_3amount("Money") & "   " & _
                                    "Where AmountPeriod='" & sdM & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & _
                                    "'and IncomeAuto='" & Item_4SummerMove("IncomeAuto") & "' and personID=" & Item_3amount("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Item_3amount("Money") & "   " & _
                                    "Where AmountPeriod='" & sdM & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & _
                                    "'and IncomeAuto='" & Item_4SummerMove("IncomeAuto") & "' and personID=" & Item_3amount("PersonID")
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  " & _
                            "VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", Item_3amount("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", sdM)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Item_4SummerMove("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Item_3amount("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' Shown only after both loops finish without an exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
#End Region
End Class
