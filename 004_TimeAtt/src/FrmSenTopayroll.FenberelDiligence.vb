' Copies diligence amounts from TAP_DiligentEvtelor into the payroll amount table PRT_AMount.
' _Fenberel asks for confirmation and loads the persons who have a positive B_diligent for the
' chosen year, month and period and who are paid in the selected payroll period. Then, for every
' ticked row of the Incom and Dec tables, it writes each person's amount under that row's
' IncomeAuto. An existing PRT_AMount row is added to (ckTypeAdd) or overwritten (ckTypeClr), and a
' missing one is inserted. The form's ds_Table must already hold Incom and Dec tables with a ck
' column, and the method shares the form fields Wh, sqlStr, cmdsqlStr and cExecute.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form


    Private Sub _Fenberel()
        ' Answering No leaves the database untouched; the prompt names the target month, period
        ' and year from the mccMonth1, ccmPeriod1 and ccmYear1 controls.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' Emptying Person first means the later load holds only this run's persons; any error from
        ' the clear or from closing VB file handles is ignored.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' Val turns the period text into a number, so "3" selects Period3=1, while an empty or
        ' non-numeric text gives 0 and falls to PeriodSP=1.
        Select Case Val(ccmPeriod1.Text & "")
            Case 1
                Wh &= " and PRT_DataPay.Period1=1 "
            Case 2
                Wh &= " and PRT_DataPay.Period2=1 "
            Case 3
                Wh &= " and PRT_DataPay.Period3=1 "
            Case 4
                Wh &= " and PRT_DataPay.Period4=1 "
            Case 5
                Wh &= " and PRT_DataPay.Period5=1 "
            Case Else
                Wh &= " and PRT_DataPay.PeriodSP=1 "
        End Select


        ' BackPay is the alias for B_diligent, and it is the amount written later; the source
        ' year, month and period come from ccmYear, mccMonth and ccmPeriod, not from the target
        ' controls.
        sqlStr = LoginTime.sqlPersonName & ",B_diligent  as  BackPay  " & _
                  LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "

        ' The B_diligent > 0 condition keeps persons with nothing to transfer out of the Person
        ' table, so they get no PRT_AMount row.
        sqlStr += " INNER JOIN  TAP_DiligentEvtelor  ON (PNT_Person.PersonID =  TAP_DiligentEvtelor.PersonID and  TAP_DiligentEvtelor.Y_ ='" & ccmYear.Value.Year & "' and  TAP_DiligentEvtelor.M_='" & Replace(mccMonth.Value & "", "'", "''") & "'   and  TAP_DiligentEvtelor.P_='" & Replace(ccmPeriod.Text, "'", "''") & "' and TAP_DiligentEvtelor.B_diligent >0 )" & LoginTime.L_Wh & " " & " " & Wh & " Order by PNT_Person.PersonCode"


        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)


        Dim ckp As String
        Dim ckM As String
        ' Both keys are padded to two characters to match the stored format, so period "1" becomes
        ' "01" and month 3 becomes "03".
        ckp = CStr(ccmPeriod1.Text.PadLeft(2, "0"))
        ckM = CStr(mccMonth1.Value)
        ckM = ckM.PadLeft(2, "0")
        Dim Qr As DataRow
        ' Only income rows whose ck box is ticked are processed, and every loaded person is
        ' written once per ticked row.
        For Each Qr In ds_Table.Tables("Incom").Rows
            If Qr("ck") = True Then
                Dim Pr As DataRow

                For Each Pr In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' The existence check decides between update and insert; it matches period,
                    ' month, year, IncomeAuto and PersonID, the same keys the update uses.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Replace(ckp, "'", "''") & "'  and AmountMonth='" & Replace(ckM, "'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(Qr("IncomeAuto") & "", "'", "''") & "' and personID=" & Pr("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        ' Each person gets a separate connection and transaction, so an exception
                        ' part-way through leaves the rows already committed in place.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the amount is added to the stored value, so 500 stored
                        ' plus a BackPay of 200 becomes 700; with ckTypeClr the stored value
                        ' becomes 200.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If

                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' The values are added in the same order as the ? markers, and here the
                        ' amount comes first, unlike the insert below.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Pr("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", ckp)
                        cExecute.sqlParameter_Value("@p3", "NV", ckM)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Qr("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", Pr("PersonID"))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        ' The insert lists PersonID first, so its parameters start with the person
                        ' and end with the formatted amount.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "NM", Pr("Personid"))

                        cExecute.sqlParameter_Value("@p2", "NV", ckp)
                        cExecute.sqlParameter_Value("@p3", "NV", ckM)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Qr("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Pr("BackPay"), CkDigi))


                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' Ticked deduction rows get the same treatment as income rows, including adding to or
        ' overwriting an existing amount.
        For Each Qr In ds_Table.Tables("Dec").Rows
            If Qr("ck") = True Then
                Dim Pr As DataRow

                For Each Pr In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' The existence check is the same as in the income loop, keyed here on the
                    ' deduction row's IncomeAuto.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & Replace(ckp, "'", "''") & "'  and AmountMonth='" & Replace(ckM, "'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(Qr("IncomeAuto") & "", "'", "''") & "' and personID=" & Pr("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If

                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "

                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' The amount is again the first parameter because it fills the first ?
                        ' marker in both update statements.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(Pr("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", ckp)
                        cExecute.sqlParameter_Value("@p3", "NV", ckM)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Qr("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", Pr("PersonID"))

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

                        ' The order of values matches the insert's column list, from PersonID to
                        ' AmountMoney.
                        cExecute.sqlParameter_Value("@p1", "NM", Pr("Personid"))

                        cExecute.sqlParameter_Value("@p2", "NV", ckp)
                        cExecute.sqlParameter_Value("@p3", "NV", ckM)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", Qr("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(Pr("BackPay"), CkDigi))


                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' The completion message is shown once, after both loops have finished without an
        ' exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
End Class
