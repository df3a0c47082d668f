' Transfers each qualifying person's Benifit_1 amount into PRT_Amount for the selected month,
' period and year. After the user confirms, it loads the persons into the "Person" table by
' joining person, pay data and TAP_BenifitJALTELIX, filtered by the shared Wh string and a period
' flag. Then, for every checked row in "Incom" and then in "Dec", it looks up each person's
' PRT_Amount row and either updates it or inserts a new one. Each write runs in its own
' transaction on a fresh connExecute, so a failure part way leaves earlier writes committed.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

#Region "Save"

    Private Sub _GarriVex()
        ' Answering No leaves before anything is loaded or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินค่าอาหารกลางวัน  " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Clears rows from an earlier load so persons aren't carried over, and FileSystem.Reset
        ' closes any files opened through the VB file functions; any error here, such as the table
        ' not existing yet, is ignored.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Wh is a shared filter string that this method extends. Whatever it holds on entry is
        ' kept. Period text "1" to "5" adds the matching PeriodN=1 flag, and any other text adds
        ' no period filter.
        If ccmPeriod1.Text = "1" Then
            Wh = Wh & " and PRT_DataPay.Period1=1 "
        End If
        If ccmPeriod1.Text = "2" Then
            Wh = Wh & " and PRT_DataPay.Period2=1 "
        End If
        If ccmPeriod1.Text = "3" Then
            Wh = Wh & " and PRT_DataPay.Period3=1 "
        End If
        If ccmPeriod1.Text = "4" Then
            Wh = Wh & " and PRT_DataPay.Period4=1 "
        End If
        If ccmPeriod1.Text = "5" Then
            Wh = Wh & " and PRT_DataPay.Period5=1 "
        End If

        ' Benifit_1 is aliased as BackPay, and that column is the amount used for every income and
        ' deduction write below.
        sqlStr = m_Declared.LoginTime.sqlPersonName & ",Benifit_1 as  BackPay  " & m_Declared.LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay" & " ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "

        ' Only benefit rows with Benifit_1 > 0 join, so persons with zero or negative amounts get
        ' no row at all. The login filter L_Wh comes before Wh, and results are ordered by
        ' PersonCode.
        sqlStr = sqlStr & " INNER JOIN  TAP_BenifitJALTELIX " & " ON (PNT_Person.PersonID =  TAP_BenifitJALTELIX.PersonID and TAP_BenifitJALTELIX.Y_ ='" & ccmYear.Value.Year & "' and  TAP_BenifitJALTELIX.M_ ='" & SqlText(mccMonth.Value) & "' And  TAP_BenifitJALTELIX.P_ = '" & SqlText(ccmPeriod1.Text) & "'  and TAP_BenifitJALTELIX.Benifit_1  >0     )" & m_Declared.LoginTime.L_Wh & " " & " " & Wh & "         Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        ' Pads the period and month keys to two characters to match PRT_Amount's text keys, e.g.
        ' period "3" becomes "03" and month 7 becomes "07".
        Dim Period As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim Mont As String = mccMonth1.Value
        Mont = Mont.PadLeft(2, "0")

        ' Only income rows whose ck is True are sent. Each one creates or changes one PRT_Amount
        ' row per person, keyed by its IncomeAuto.
        For Each _Rsk As Data.DataRow In ds_Table.Tables("Incom").Rows
            If _Rsk!ck = True Then
                For Each _Row As Data.DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch Ex As Exception
                    End Try

                    ' An existence check on the full key (period, month, year, IncomeAuto, person)
                    ' decides between update and insert.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(Period) & "'  and AmountMonth='" & SqlText(Mont) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(_Rsk!IncomeAuto) & "' and personID=" & _Row!PersonID
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the amount accumulates, e.g. 1200 stored plus 500 gives
                        ' 1700. With ckTypeClr it is replaced with 500. If neither box is checked,
                        ' cmdsqlStr keeps its previous text.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        ' The parameters are positional "?" markers, so the order of these calls
                        ' must match the statement. The amount comes first here because SET
                        ' precedes WHERE. CkDigi sets the number format applied before sending.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(_Row!BackPay, CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Mont)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Rsk!IncomeAuto)
                        cExecute.sqlParameter_Value("@p6", "NM", _Row!PersonID)

                        ' The order is: attach the transaction, execute, then commit. Releasing
                        ' cExecute after the commit lets the next person start on a new
                        ' connection.
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        '   บันทังข้อมูลใหม่
                        'เงื่อนไข
                        'ถ้าไม่มี ให้ บันทึกใหม่
                        'ถ้ามี ให้ update เฉพาะฟิล์ที่ส่งระบบเงินเดือน
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()

                        ' Reached when no row exists for this key, so a fresh amount row is
                        ' created.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "

                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()


                        ' The order follows the INSERT column list, so PersonID comes first and
                        ' the amount comes last, unlike the UPDATE above.
                        cExecute.sqlParameter_Value("@p1", "NM", _Row!Personid)
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Mont)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Rsk!IncomeAuto)
                        cExecute.sqlParameter_Value("@p6", "DO", Format(_Row!BackPay, CkDigi))


                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If

                Next
            End If

        Next

        ' Repeats the income steps for checked rows of the "Dec" table. It writes the same
        ' positive BackPay amount under each deduction's IncomeAuto.
        For Each _Rsk As Data.DataRow In ds_Table.Tables("Dec").Rows
            If _Rsk!ck = True Then
                For Each _Row As Data.DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch Ex As Exception
                    End Try

                    ' This uses the same key as the income check. An IncomeAuto checked in both
                    ' tables would hit the row just written and be updated rather than inserted.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(Period) & "'  and AmountMonth='" & SqlText(Mont) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(_Rsk!IncomeAuto) & "' and personID=" & _Row!PersonID
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


                    If ds_Table.Tables("ck").Rows.Count > 0 Then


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

                        ' As in the income loop, the amount is bound first and the person last to
                        ' match the UPDATE's marker order.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(_Row!BackPay, CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Mont)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Rsk!IncomeAuto)
                        cExecute.sqlParameter_Value("@p6", "NM", _Row!PersonID)

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    Else
                        '   บันทังข้อมูลใหม่
                        'เงื่อนไข
                        'ถ้าไม่มี ให้ บันทึกใหม่
                        'ถ้ามี ให้ update เฉพาะฟิล์ที่ส่งระบบเงินเดือน
                        cExecute = New connExecute("")

                        cExecute.BeginTransaction()

                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & " VALUES(?,?,?,?,?,?) "

                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()


                        ' The parameter order again mirrors the INSERT column list.
                        cExecute.sqlParameter_Value("@p1", "NM", _Row!Personid)
                        cExecute.sqlParameter_Value("@p2", "NV", Period)
                        cExecute.sqlParameter_Value("@p3", "NV", Mont)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Rsk!IncomeAuto)
                        cExecute.sqlParameter_Value("@p6", "DO", Format(_Row!BackPay, CkDigi))


                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing


                    End If

                Next
            End If

        Next

        ' Shown only after both loops finish. Exceptions from the database writes are not caught
        ' in this method.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)


    End Sub

#End Region
End Class
