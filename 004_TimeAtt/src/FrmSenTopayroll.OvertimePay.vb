' Moves summed overtime figures from the time sheet into the payroll amount table after a Yes/No
' confirmation. One query groups TAP_TimeSheet by person for the source year, period and month
' (ccmYear, ccmPeriod, mccMonth), keeping only people flagged in PRT_DataPay for the target
' period. Then, for each of the five overtime columns and each person, it looks for a PRT_Amount
' row keyed by target period, month, year, income code and person, and either updates that row or
' inserts a new one. The Person and ck tables in ds_Table are scratch tables that are cleared
' before each reuse.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Public Sub พฤษา()
        Dim I_emc() As String
        Dim Dr_PN As DataRow

        ' Answering No leaves before any data is read or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " โอนเงินโอที " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & CStr(ccmYear1.Value.Year) & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' Clearing drops rows left from an earlier run, so the loop below only sees this
            ' query's people; any error raised here is swallowed.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Adds a PRT_DataPay.PeriodN=1 condition to the Wh filter for target period 1 to 5; any
        ' other text adds nothing.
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
        ' The time sheet join uses the source controls while the PRT_DataPay condition uses the
        ' target period, so hours can be read from one period and posted to another.
        sqlStr = " Select PNT_Person.PersonCode,PNT_Person.PersonID,  Sum(TAP_TimeSheet.OT1N_B) as OT1N_B , sum(TAP_TimeSheet.OT2N_B) as  OT2N_B , sum(TAP_TimeSheet.OT3N_B) as OT3N_B, sum(TAP_TimeSheet.OT4N_B) as OT4N_B, sum(TAP_TimeSheet.OT5N_B) as OT5N_B   " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  INNER JOIN  TAP_TimeSheet ON (PNT_Person.PersonID =  TAP_TimeSheet.PersonID and TAP_TimeSheet.TSYear='" & CStr(ccmYear.Value.Year) & "' and TAP_TimeSheet.TSPeriod='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_TimeSheet.TSMonth='" & Replace(CStr(mccMonth.Value), "'", "''") & "')" & LoginTime.L_Wh & " " & " " & Wh & " Group by PNT_Person.PersonCode,PNT_Person.PersonID    Order by PNT_Person.PersonCode   "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Period and month are zero-padded to two characters to match the stored keys, so period 1
        ' becomes "01" and month 3 becomes "03".
        Dim PeriodStr As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim IntMonth As String = CStr(mccMonth1.Value)
        IntMonth = IntMonth.PadLeft(2, "0")
        ' Indexes 1 to 5 hold the income codes for overtime kinds 1 to 5; index 0 is left empty.
        ReDim I_emc(5)
        I_emc(1) = CStr(mccE_Cm1.Value)
        I_emc(2) = CStr(mccE_Cm2.Value)
        I_emc(3) = CStr(mccE_Cm3.Value)
        I_emc(4) = CStr(mccE_Cm4.Value)
        I_emc(5) = CStr(mccE_Cm5.Value)

        ' Kind i pairs column OTiN_B with I_emc(i), so i=3 posts OT3N_B under the code taken from
        ' mccE_Cm3.
        For i As Integer = 1 To 5
            For Each Dr_PN In ds_Table.Tables("Person").Rows
                Try
                    ds_Table.Tables("ck").Clear()
                    FileSystem.Reset()
                Catch ex As Exception
                End Try

                ' Only the existence of a row matters here; any returned row selects the update
                ' branch.
                sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Replace(PeriodStr, "'", "''") & "'  and AmountMonth='" & Replace(IntMonth, "'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(I_emc(i), "'", "''") & "' and personID=" & Dr_PN("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                If ds_Table.Tables("ck").Rows.Count > 0 Then
                    ' Each person and kind is written in its own transaction, so rows already
                    ' committed stay in place if a later one fails.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Add mode increases the stored amount by the new sum, while clear mode
                    ' overwrites it.
                    If ckTypeAdd.Checked = True Then
                        cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                    End If
                    If ckTypeClr.Checked = True Then
                        cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                    End If

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' Values are supplied in the same order as the ? placeholders, so the amount
                    ' comes first here but last in the insert.
                    cExecute.sqlParameter_Value("@p1", "DO", Dr_PN("OT" & CStr(i) & "N_B"))
                    cExecute.sqlParameter_Value("@p2", "NV", PeriodStr)
                    cExecute.sqlParameter_Value("@p3", "NV", IntMonth)
                    cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                    cExecute.sqlParameter_Value("@p5", "NV", I_emc(i))
                    cExecute.sqlParameter_Value("@p6", "NM", Dr_PN("PersonID"))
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
                    cExecute.sqlParameter_Value("@p1", "NM", Dr_PN("Personid"))
                    cExecute.sqlParameter_Value("@p2", "NV", PeriodStr)
                    cExecute.sqlParameter_Value("@p3", "NV", IntMonth)
                    cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                    cExecute.sqlParameter_Value("@p5", "NV", I_emc(i))
                    cExecute.sqlParameter_Value("@p6", "DO", Dr_PN("OT" & CStr(i) & "N_B"))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                End If
            Next
        Next
        ' Shown once, after all five kinds have been posted for every person.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
