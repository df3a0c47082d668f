' Saves which income and deduction items are ticked for a case, and writes yearly diligence
' allowance amounts into payroll amount rows. Button2_Click gathers the ticked ConfigIncomeID
' values from the "Incom" and "Dec" tables into comma lists and stores them in one
' Tmp_CaseSentTopayroll row per company and Case_. Compart asks for confirmation and loads each
' person with their TAP_DataChie money for the source year and period. For every ticked item and
' every person, it then updates or inserts a PRT_Amount row. Both methods work through shared form
' fields: ds_Table, da_Table, sqlStr, cmdsqlStr, cExecute, Wh and Case_.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows.CalendarCombo
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop


Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        ' Index 0 is unused: slot 1 collects income IDs and slot 2 deduction IDs. Each starts
        ' empty so the first ticked row is written without a leading comma, e.g. ticked IDs 3 and
        ' 7 give "3,7". With nothing ticked, an empty string is stored.
        Dim _incheck(2) As String
        _incheck(1) = ""
        _incheck(2) = ""
        For Each tb_row_d As DataRow In ds_Table.Tables("Incom").Rows 'รายได้
            If tb_row_d("ck") = True Then
                If _incheck(1) = "" Then
                    ' Appending "" makes the first value a String before it is assigned.
                    _incheck(1) = tb_row_d("ConfigIncomeID") & ""
                Else
                    _incheck(1) &= "," & tb_row_d("ConfigIncomeID")
                End If

            End If
        Next
        ' Same collection for the deduction table, kept in a separate list.
        For Each tb_row_d As DataRow In ds_Table.Tables("Dec").Rows
            If tb_row_d("ck") = True Then
                If _incheck(2) = "" Then
                    _incheck(2) = tb_row_d("ConfigIncomeID") & ""
                Else
                    _incheck(2) &= "," & tb_row_d("ConfigIncomeID")
                End If

            End If
        Next
        ' Empties the cached lookup table so the row count below reflects only this query; if the
        ' table was never loaded the exception is swallowed. FileSystem.Reset closes any files
        ' opened through VB FileOpen.
        Try
            ds_Table.Tables("Tmp_CaseSentTopayroll").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select * From Tmp_CaseSentTopayroll Where ID_Compay = " & LoginTime.ID_Company & " and Case_ =" & Case_
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CaseSentTopayroll", False)
        ' An existing row for this company and case is updated, otherwise one is inserted, so at
        ' most one settings row is kept per pair.
        If ds_Table.Tables("Tmp_CaseSentTopayroll").Rows.Count > 0 Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Parameters are added in the same order as the ? marks. Here the lists come first and
            ' the keys last, while the insert below puts the keys first.
            cmdsqlStr = " Update Tmp_CaseSentTopayroll set  In_wh=? ,De_Wh=?     Where ID_Compay = ? and Case_ =?"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", _incheck(1))
            cExecute.sqlParameter_Value("@p2", "NV", _incheck(2))
            cExecute.sqlParameter_Value("@p3", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p4", "I", Case_)
            ' Each statement runs in its own transaction, opened, executed and committed before
            ' the connection object is dropped.
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Else
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO Tmp_CaseSentTopayroll(ID_Compay,Case_,In_wh,De_Wh )  VALUES(?,?,?,? ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p2", "I", Case_)
            cExecute.sqlParameter_Value("@p3", "NV", _incheck(1))
            cExecute.sqlParameter_Value("@p4", "NV", _incheck(2))

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ)
        ' Reloads so the form shows the selection just saved.
        loaddata()
    End Sub
    Public Sub Compart()
        ' Answering No leaves the payroll tables untouched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินค่าเบี้ยขยันประจำปี ครั้งที่   " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Return
        End If


        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Only periods 1 to 5 add a filter on the matching PRT_DataPay flag; any other text adds
        ' none.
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

        ' Reads the money from the source year and period (ccmYear, ccmPeriod) with Month_ fixed
        ' at '1'. The writes below target ccmYear1, ccmPeriod1 and mccMonth1 instead. People with
        ' no matching TAP_DataChie row are dropped by the inner join.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataChie.Money_ as Money  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and TAP_DataChie.Year_='" & ccmYear.Value.Year & "' and TAP_DataChie.Period_='" & ccmPeriod.Text.Replace("'", "''") & "' and TAP_DataChie.Month_='1')" & LoginTime.L_Wh & "  " & Wh & "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Pads to two characters, e.g. period "3" becomes "03" and month 5 becomes "05", so the
        ' lookup and the writes use the same key text.
        Dim stpriod As String = ccmPeriod1.Text.PadLeft(2, "0")
        Dim stmonth As String = mccMonth1.Value
        stmonth = stmonth.PadLeft(2, "0")
        ' The item loop is outside and the person loop inside. With 2 ticked items and 50 people
        ' this makes 100 lookups and 100 writes, each committed on its own.
        For Each tb_row_d As DataRow In ds_Table.Tables("Incom").Rows
            If tb_row_d("ck") = True Then
                For Each tb_row As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' The existence check uses the same five keys as the update: period, month,
                    ' year, IncomeAuto and person.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & stpriod.Replace("'", "''") & "'  and AmountMonth='" & stmonth.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(tb_row_d("IncomeAuto") & "", "'", "''") & "' and personID=" & tb_row("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the money is added to the stored amount, e.g. 500 plus
                        ' 1000 gives 1500. With ckTypeClr it replaces it, giving 1000. If both are
                        ' checked, the replace statement wins because it is assigned second.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Money binds to the first ? and the five keys follow in the WHERE order.
                        cExecute.sqlParameter_Value("@p1", "DO", tb_row("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", stpriod)
                        cExecute.sqlParameter_Value("@p3", "NV", stmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", tb_row_d("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", tb_row("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The insert binds the person first and the money last, following its
                        ' column list.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' "Personid" differs from "PersonID" only in case; DataRow column lookup
                        ' tolerates that when no other column differs only by case.
                        cExecute.sqlParameter_Value("@p1", "NM", tb_row("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", stpriod)
                        cExecute.sqlParameter_Value("@p3", "NV", stmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", tb_row_d("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", tb_row("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Repeats the same update-or-insert for ticked deduction items. It uses each person's same
        ' Money value under the deduction's IncomeAuto.
        For Each tb_row_d As DataRow In ds_Table.Tables("Dec").Rows
            If tb_row_d("ck") = True Then
                For Each tb_row As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex As Exception
                    End Try
                    ' The lookup is rebuilt per person and item because IncomeAuto and PersonID
                    ' both change.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & stpriod.Replace("'", "''") & "'  and AmountMonth='" & stmonth.Replace("'", "''") & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Replace(tb_row_d("IncomeAuto") & "", "'", "''") & "' and personID=" & tb_row("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The same add-or-replace choice applies to deductions as to income.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", tb_row("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", stpriod)
                        cExecute.sqlParameter_Value("@p3", "NV", stmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", tb_row_d("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", tb_row("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", tb_row("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", stpriod)
                        cExecute.sqlParameter_Value("@p3", "NV", stmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", tb_row_d("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", tb_row("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Earlier rows are already committed one by one, so this message follows only a run where
        ' no statement threw.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)

    End Sub

End Class
