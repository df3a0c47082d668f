Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _DiligentEvtelor()

        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " " & TMsg.เบี้ยขยัน & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & _
                ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        If ccmPeriod1.Text = "1" Then
            Wh &= " and PRT_DataPay.Period1=1 "
        End If

        If ccmPeriod1.Text = "2" Then
            Wh &= " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod1.Text = "3" Then
            Wh &= " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod1.Text = "4" Then
            Wh &= " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod1.Text = "5" Then
            Wh &= " and PRT_DataPay.Period5=1 "
        End If

        sqlStr = LoginTime.sqlPersonName & ",B_diligent  as  BackPay  " & LoginTime.sqlForm & _
                       "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        sqlStr += " INNER JOIN  TAP_DiligentEvtelor  ON (PNT_Person.PersonID =  TAP_DiligentEvtelor.PersonID and  TAP_DiligentEvtelor.Y_ ='" & _
        ccmYear.Value.Year & "' and  TAP_DiligentEvtelor.M_='" & mccMonth.Value & "' And TAP_DiligentEvtelor.P_ = '" & Replace(ccmPeriod.Text, "'", "''") & "'  and " & _
            "TAP_DiligentEvtelor.B_diligent >0     )" & LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"



        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Dim p As String = Replace(ccmPeriod1.Text, "'", "''").PadLeft(2, "0")
        Dim m As String = (mccMonth1.Value)
        m = m.PadLeft(2, "0")


        For Each dr1 As DataRow In ds_Table.Tables("Incom").Rows
            If dr1("ck") = True Then
                For Each dr As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try


                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & p & "'  and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & dr1("IncomeAuto") & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & _
                            Format(dr("BackPay"), CkDigi) & "   Where AmountPeriod='" & p & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & dr1("IncomeAuto") & "' and personID=" & dr("PersonID")
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & _
                             Format(dr("BackPay"), CkDigi) & "   Where AmountPeriod='" & p & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & dr1("IncomeAuto") & "' and personID=" & dr("PersonID")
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
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If

                Next
            End If

        Next

        For Each dr1 As DataRow In ds_Table.Tables("Dec").Rows
            If dr1("ck") = True Then
                For Each dr As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & p & "'  and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & dr1("IncomeAuto") & "' and personID=" & dr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & _
                    Format(dr("BackPay"), CkDigi) & "   Where AmountPeriod='" & p & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & dr1("IncomeAuto") & "' and personID=" & dr("PersonID")
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & _
Format(dr("BackPay"), CkDigi) & "   Where AmountPeriod='" & p & "' and AmountMonth='" & m & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & dr1("IncomeAuto") & "' and personID=" & dr("PersonID")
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
                        cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", p)
                        cExecute.sqlParameter_Value("@p3", "NV", m)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", dr1("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(dr("BackPay"), CkDigi))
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
End Class
