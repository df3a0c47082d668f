Partial Public Class FrmSenTopayroll

    ''' <summary>
    ''' Posts the diligence allowance of the period (TAP_Diligent.B_Diligent) to the ticked income
    ''' and deduction items, as _GalravanDiligemt posts the yearly one.
    ''' </summary>
    Private Sub _GarraVikDiligemt()
        ' Answering No returns before any table is cleared or any payroll row is touched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & ModulClass.New_DaTA & " " & TMsg.เดือน & " " & Me.mccMonth1.Text & "  " & TMsg.งวด & "  " & Me.ccmPeriod1.Text & "  " & TMsg.ปี & " " & CStr(Me.ccmYear1.Value.Year) & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' Empties the Person rows left from an earlier run so they are not posted twice. Any
            ' exception here is ignored.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Wh is appended to, not reset, so any filter it already holds stays in the query. Period
        ' text other than 1 to 5 adds no period filter.
        If Me.ccmPeriod1.Text = "1" Then
            Me.Wh &= " and PRT_DataPay.Period1=1 "
        End If
        If Me.ccmPeriod1.Text = "2" Then
            Me.Wh &= " and PRT_DataPay.Period2=1 "
        End If
        If Me.ccmPeriod1.Text = "3" Then
            Me.Wh &= " and PRT_DataPay.Period3=1 "
        End If
        If Me.ccmPeriod1.Text = "4" Then
            Me.Wh &= " and PRT_DataPay.Period4=1 "
        End If
        If Me.ccmPeriod1.Text = "5" Then
            Me.Wh &= " and PRT_DataPay.Period5=1 "
        End If
        ' BackPay carries the diligence allowance the day process stored in TAP_Diligent for the
        ' chosen year, month and period. Only people with a positive amount, who are flagged in
        ' PRT_DataPay, are selected.
        sqlStr = LoginTime.sqlPersonName & ",TAP_Diligent.B_Diligent  as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr &= " INNER JOIN  TAP_Diligent  ON (PNT_Person.PersonID =  TAP_Diligent.PersonID and  TAP_Diligent.Diligent_Year =@Y and  TAP_Diligent.Diligent_Month=@M And TAP_Diligent.Diligent_Period = @P  and TAP_Diligent.B_Diligent >0    )" & LoginTime.L_Wh & " " & " " & Me.Wh & " Order by PNT_Person.PersonCode"
        Dim dtPerson As DataTable = Me.da_Table.GetDataTable(sqlStr, "Person", New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@Y", Me.ccmYear.Value.Year), New SqlClient.SqlParameter("@M", CInt(Me.mccMonth.Value)), New SqlClient.SqlParameter("@P", CInt(Val(Me.ccmPeriod1.Text)))})
        If Me.ds_Table.Tables.Contains("Person") Then Me.ds_Table.Tables.Remove("Person")
        Me.ds_Table.Tables.Add(dtPerson)

        Dim dRowIncom As DataRow
        Dim dRowPerson As DataRow
        Dim cMonth As String
        Dim cPeriod As String
        ' The stored keys are two-character text, so period "1" becomes "01" and month 3 becomes
        ' "03". The lookup, update and insert must all use this padded form.
        cPeriod = Me.ccmPeriod1.Text.PadLeft(2, "0")
        cMonth = CStr(Me.mccMonth1.Value)
        cMonth = cMonth.PadLeft(2, "0")
        ' Every checked income item gets the same BackPay amount for each person. Unchecked items
        ' are skipped.
        For Each dRowIncom In ds_Table.Tables("Incom").Rows
            If dRowIncom("ck") = True Then
                For Each dRowPerson In Me.ds_Table.Tables("Person").Rows
                    Try
                        ' ck is emptied before each lookup so its row count reflects only this
                        ' person and item.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    ' An existing row for this person, item, month, period and year decides
                    ' between update and insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(cPeriod) & "'  and AmountMonth='" & SqlLiteral(cMonth) & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(dRowIncom("IncomeAuto")) & "' and personID=" & dRowPerson("PersonID")
                    Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "ck", False)

                    If Me.ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Add raises the existing amount by BackPay. Clear replaces it with
                        ' BackPay.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The calls follow the order of the ? markers: amount first, then period,
                        ' month, year and item, with PersonID last.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dRowPerson("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dRowIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dRowPerson("PersonID"))
                        ' Each row is committed in its own transaction. A failure partway leaves
                        ' the rows committed before it in place.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ''''''    เขียนข้อมูลลง  PRT_AMount
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                               " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The insert lists PersonID first and the amount last, which is the
                        ' reverse of the update's order.
                        cExecute.sqlParameter_Value("@p1", "NM", dRowPerson("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dRowIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dRowPerson("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        '************  Ded
        For Each dRowIncom In ds_Table.Tables("Dec").Rows
            If dRowIncom("ck") = True Then
                For Each dRowPerson In Me.ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(cPeriod) & "'  and AmountMonth='" & SqlLiteral(cMonth) & "' and AmountYear='" & Me.ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(dRowIncom("IncomeAuto")) & "' and personID=" & dRowPerson("PersonID")
                    Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "ck", False)
                    If Me.ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(dRowPerson("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dRowIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", dRowPerson("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ''''''    เขียนข้อมูลลง  PRT_AMount
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                               " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dRowPerson("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", Me.ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dRowIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dRowPerson("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If

                Next
            End If
        Next
        ' This is reached only after both loops finish. An exception earlier skips it.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
End Class
