Option Explicit On
Imports System.Data.SqlClient
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub _Galravan()
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & ModulClass.New_DaTA & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, _
                       TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Try

            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()

        Catch ex As Exception

        End Try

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
        ModulClass.sqlStr = M_Declared.LoginTime.sqlPersonName & ",Money_  as  BackPay  " & M_Declared.LoginTime.sqlForm _
                & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " _
         & " INNER JOIN  Tmp_WorkLoss  ON (PNT_Person.PersonID =  Tmp_WorkLoss.PersonID and  Tmp_WorkLoss.Y ='" & ccmYear.Value.Year & "' and  Tmp_WorkLoss.M='" & mccMonth.Value & "' And Tmp_WorkLoss.P = '" & ccmPeriod1.Text.Replace("'", "''") & "'  and Tmp_WorkLoss.Money_ >0     )" _
           & M_Declared.LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim m_Period As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim m_Month As String = mccMonth1.Value
        m_Month = m_Month.PadLeft(2, "0"c)
        Dim m_i As DataRow

        For Each m_i In ds_Table.Tables("Incom").Rows
            If m_i("ck") = True Then

                For Each m_p As DataRow In ds_Table.Tables("Person").Rows
                    Try

                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    ModulClass.sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & m_Period & "'  and AmountMonth='" & m_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & m_i("IncomeAuto") & "' and personID=" & m_p("PersonID")
                    da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                        ModulClass.cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(m_p("BackPay"), ModulClass.CkDigi) & "   Where AmountPeriod='" & m_Period & "' and AmountMonth='" & m_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & m_i("IncomeAuto") & "' and personID=" & m_p("PersonID")

                        End If
                        If ckTypeClr.Checked = True Then
                            ModulClass.cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(m_p("BackPay"), ModulClass.CkDigi) & "   Where AmountPeriod='" & m_Period & "' and AmountMonth='" & m_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & m_i("IncomeAuto") & "' and personID=" & m_p("PersonID")

                        End If

                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()

                        ModulClass.cExecute.Commit()
                        ModulClass.cExecute = Nothing
                    Else
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()

                        ModulClass.cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "

                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", m_p("Personid"))
                        ModulClass.cExecute.sqlParameter_Value("@p2", "NV", m_Period)
                        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", m_Month)
                        ModulClass.cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        ModulClass.cExecute.sqlParameter_Value("@p5", "NV", m_i("IncomeAuto"))
                        ModulClass.cExecute.sqlParameter_Value("@p6", "DO", Format(m_p("BackPay"), ModulClass.CkDigi))

                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()

                        ModulClass.cExecute.Commit()
                        ModulClass.cExecute = Nothing
                    End If

                Next
            End If
        Next
        For Each m_i In ds_Table.Tables("Dec").Rows
            If m_i("ck") = True Then

                For Each m_p As DataRow In ds_Table.Tables("Person").Rows
                    Try

                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception

                    End Try
                    ModulClass.sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & m_Period & "'  and AmountMonth='" & m_Month & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & m_i("IncomeAuto") & "' and personID=" & m_p("PersonID")
                    da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            ModulClass.cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney +" & Format(m_p("BackPay"), ModulClass.CkDigi) & "   Where AmountPeriod='" & m_Period & "' and AmountMonth='" & m_Month & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & m_i("IncomeAuto") & "' and personID=" & m_p("PersonID")

                        End If
                        If ckTypeClr.Checked = True Then
                            ModulClass.cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(m_p("BackPay"), ModulClass.CkDigi) & "   Where AmountPeriod='" & m_Period & "' and AmountMonth='" & m_Month & "' and AmountYear='" & ccmYear1.Value.Year & "'and IncomeAuto='" & m_i("IncomeAuto") & "' and personID=" & m_p("PersonID")

                        End If

                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()

                        ModulClass.cExecute.Commit()
                        ModulClass.cExecute = Nothing
                    Else
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()

                        ModulClass.cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "

                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", m_p("Personid"))
                        ModulClass.cExecute.sqlParameter_Value("@p2", "NV", m_Period)
                        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", m_Month)
                        ModulClass.cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        ModulClass.cExecute.sqlParameter_Value("@p5", "NV", m_i("IncomeAuto"))
                        ModulClass.cExecute.sqlParameter_Value("@p6", "DO", Format(m_p("BackPay"), ModulClass.CkDigi))

                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()

                        ModulClass.cExecute.Commit()
                        ModulClass.cExecute = Nothing
                    End If

                Next
            End If
        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
