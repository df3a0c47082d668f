Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

#Region "Benifit Selrozo"
    Private Sub _BenifitSelrozo()

        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินพิเศษ   " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "


        sqlStr = LoginTime.sqlPersonName & ",Benefit as  BackPay  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay " & _
              "ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "

        sqlStr += " INNER JOIN  TAP_BenefitSelrozo " & _
                   " ON (PNT_Person.PersonID =  TAP_BenefitSelrozo.PersonID and TAP_BenefitSelrozo.Year_ ='" & ccmYear.Value.Year & "' and " & _
                   " TAP_BenefitSelrozo.Month_='" & mccMonth.Value & "' And " & _
                   " TAP_BenefitSelrozo.Period_ = '" & ccmPeriod1.Text.Replace("'", "''") & "' " & _
                   " and TAP_BenefitSelrozo.Benefit >0     )" & LoginTime.L_Wh & " " & " " & Wh & _
                   "         Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim Period As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim Month_ As String = mccMonth1.Value
        Month_ = Month_.PadLeft(2, "0"c)

        For Each drb As DataRow In ds_Table.Tables("Incom").Rows
            If drb.Item("ck") = True Then
                For Each dr As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period & "'  and AmountMonth='" & Month_ & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drb.Item("IncomeAuto") & "' and personID=" & dr.Item("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(dr.Item("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period & "' and AmountMonth='" & Month_ & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drb.Item("IncomeAuto") & "' and personID=" & dr.Item("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(dr.Item("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period & "' and AmountMonth='" & Month_ & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drb.Item("IncomeAuto") & "' and personID=" & dr.Item("PersonID")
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

                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                                    " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr.Item("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Month_)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drb.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr.Item("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        For Each drb As DataRow In ds_Table.Tables("Dec").Rows
            If drb.Item("ck") = True Then
                For Each dr As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Period & "'  and AmountMonth='" & Month_ & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & drb.Item("IncomeAuto") & "' and personID=" & dr.Item("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(dr.Item("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period & "' and AmountMonth='" & Month_ & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & drb.Item("IncomeAuto") & "' and personID=" & dr.Item("PersonID")
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(dr.Item("BackPay"), CkDigi) & "   Where AmountPeriod='" & Period & "' and AmountMonth='" & Month_ & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & drb.Item("IncomeAuto") & "' and personID=" & dr.Item("PersonID")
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

                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                                    " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr.Item("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Month_)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", drb.Item("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr.Item("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next


        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub
#End Region
End Class
