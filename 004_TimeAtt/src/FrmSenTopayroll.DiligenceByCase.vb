' Transfers a per-person amount for one chosen pay item into the payroll amount table for the
' selected month, period and year. FDiligent first asks for confirmation with a message built from
' the month, period and year controls. It then loads the people and their amount into the Person
' table of ds_Table. For every ticked row of the Incom and Dec tables it writes that amount to
' PRT_AMount for each person, updating an existing row or inserting a new one. Case_ picks both
' the prompt text and which source column is read as B_Diligent, and SqlQuoted escapes values
' spliced into the SQL text.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A No at any prompt exits before anything is cleared or written. A Case_ value other than 1,
    ''' 11, 13 to 17 or 23 gets no prompt and runs straight through with the default B_Diligent
    ''' query.
    ''' </summary>
    Public Sub FDiligent()

        ' Case 1 reads the B_Diligent column itself through the default query, so its prompt names
        ' the item with a TMsg label.
        If Case_ = 1 Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " " & TMsg.เบี้ยขยัน & " " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If Case_ = 11 Then
            ' Case 11 uses a fixed label literal in the prompt rather than a TMsg entry, and its
            ' amount is read from SP_Brilanix.
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินพิเศษ " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        If Case_ = 13 Then
            ' For cases 13 to 15, a non-empty Mtxt replaces the fixed label. No spaces are added
            ' around Mtxt, so any spacing in the prompt has to come from Mtxt itself.
            If Mtxt <> "" Then
                If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Mtxt & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Else
                If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " ค่าซักผ้า  " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        If Case_ = 14 Then
            If Mtxt <> "" Then
                If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Mtxt & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Else
                If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " ค่าเบี้ยขยันวันหยุด  " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        If Case_ = 15 Then
            If Mtxt <> "" Then
                If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Mtxt & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            Else
                If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " ค่าวิชาชีพ  " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' The form caption is set to Mtxt after the prompt, even when Mtxt is empty and the
            ' fixed label was the one shown.
            Text = Mtxt
        End If
        If Case_ = 16 Then
            ' Cases 16 and 17 always put Mtxt in the prompt and have no fixed fallback label.
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Mtxt & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Text = Mtxt
        End If

        If Case_ = 17 Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Mtxt & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Text = Mtxt
        End If

        If Case_ = 23 Then
            ' Case 23 uses New_DaTA for both the prompt and the caption, and reads the same
            ' ElnoZo_Sp2 column as case 14.
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & New_DaTA & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Text = New_DaTA
        End If
        ' Clears rows from an earlier run so that the write loops see only the people loaded now.
        ' Any exception here is ignored, for instance when the Person table does not exist yet.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try


        ' Adds a filter for the chosen pay period. For example, period "2" appends " and
        ' PRT_DataPay.Period2=1 ", so only people flagged for that period are loaded, and text
        ' other than 1 to 5 adds nothing. Wh is appended to rather than reassigned, so it keeps
        ' whatever text it already held.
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

        ' Default query: person columns from sqlPersonName plus B_Diligent, joined to level,
        ' employee type, PRT_DataPay and the TAP_Diligent row for the year, period and month in
        ' ccmYear, ccmPeriod and mccMonth. These controls differ from the ccmYear1, ccmPeriod1 and
        ' mccMonth1 used in the prompt and in the write key. L_Wh and Wh follow the joins, and
        ' ordering by PersonCode fixes the row order.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",B_Diligent  " & M_Declared.LoginTime.sqlForm & " INNER JOIN " & "  PNM_Level  ON PNT_Person.LevelID = PNM_Level.LevelID    INNER JOIN " & _
                          " PNM_EmpType ON dbo.PNT_Person.EmpTypeID = dbo.PNM_EmpType.EmpTypeID   INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
       " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        ' Each case-specific query replaces the default one entirely and aliases its source column
        ' as B_Diligent, so the write loops can always read rp("B_Diligent"). Unlike the default,
        ' these queries leave out the level and employee type joins.
        If Case_ = 11 Then
            sqlStr = M_Declared.LoginTime.sqlPersonName & ", SP_Brilanix as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
      " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        If Case_ = 13 Then
            sqlStr = M_Declared.LoginTime.sqlPersonName & ", ElnoZo_Sp1  as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
    " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        If Case_ = 14 Then
            sqlStr = M_Declared.LoginTime.sqlPersonName & ", ElnoZo_Sp2 as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
    " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        If Case_ = 15 Then
            sqlStr = M_Declared.LoginTime.sqlPersonName & ", ElnoZo_Sp3  as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
    " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        If Case_ = 16 Then
            sqlStr = M_Declared.LoginTime.sqlPersonName & ", ElnoZo_Sp4  as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
    " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        If Case_ = 17 Then
            ' Case 17 reads Food_ from tmp_ZenvolorFood, matched on the quoted month text and
            ' OrderShift '1', with no year or period condition.
            sqlStr = M_Declared.LoginTime.sqlPersonName & ",Food_  as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
    " INNER JOIN " & " tmp_ZenvolorFood ON (PNT_Person.PersonID = " & " tmp_ZenvolorFood.PersonID and " & "  tmp_ZenvolorFood.M_=" & SqlQuoted(mccMonth.Text) & " and OrderShift='1')" & M_Declared.LoginTime.L_Wh & "  " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        If Case_ = 23 Then
            sqlStr = M_Declared.LoginTime.sqlPersonName & ", ElnoZo_Sp2 as  B_Diligent  " & M_Declared.LoginTime.sqlForm & "  INNER JOIN " & " PRT_DataPay ON " & " PNT_Person.PersonID = " & " PRT_DataPay.PersonID" & _
    " INNER JOIN " & " TAP_Diligent ON (PNT_Person.PersonID = " & " TAP_Diligent.PersonID and TAP_Diligent.Diligent_Year=" & ccmYear.Value.Year & " and TAP_Diligent.Diligent_Period=" & SqlQuoted(ccmPeriod.Text) & " and TAP_Diligent.Diligent_Month=" & mccMonth.Value & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        End If
        ' Fills the Person table, which is the set of people every ticked income and deduction
        ' item is written for.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Pads the write-key values to two characters, so period "1" becomes "01" and month 3
        ' becomes "03". Values of two digits or more stay as they are. The lookup and the writes
        ' below both use these padded forms.
        Dim cPeriod As String = ccmPeriod1.Text.PadLeft(2, "0"c)
        Dim cmonth As String = mccMonth1.Value
        cmonth = cmonth.PadLeft(2, "0"c)
        ' Every ticked income item is written for every loaded person. For example, 2 ticked items
        ' and 50 people give 100 lookups and 100 writes.
        For Each R As DataRow In ds_Table.Tables("Incom").Rows
            If R("ck") = True Then
                For Each rp As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ' Emptied before each lookup so that Rows.Count below reflects only this
                        ' person and this item.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    ' Looks for an existing row with the same period, month, year, item and
                    ' person. The period, month and year are compared as quoted text, while
                    ' PersonID is spliced in unquoted.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & cPeriod & "'  and AmountMonth='" & cmonth & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto=" & SqlQuoted(R("IncomeAuto")) & " and personID=" & rp("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        ' Each write opens its own connExecute and commits at once. Rows written
                        ' for earlier people therefore stay committed if a later write fails.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' With ckTypeAdd the new amount is added to the stored one, so 300 stored
                        ' plus 200 gives 500; with ckTypeClr the stored value becomes 200. If both
                        ' boxes are checked the overwrite wins because it is assigned last. If
                        ' neither is checked, cmdsqlStr keeps its earlier text.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' These calls must follow the order of the ? marks: the amount first, then
                        ' period, month, year, item and person.
                        cExecute.sqlParameter_Value("@p1", "DO", rp("B_Diligent"))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rp("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    Else
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' When no row exists the item is inserted, whatever ckTypeAdd or ckTypeClr
                        ' says, so both modes give the same result for a new row.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Here PersonID comes first and the amount last, matching the column list
                        ' of the INSERT.
                        cExecute.sqlParameter_Value("@p1", "NM", rp("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rp("B_Diligent"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    End If
                Next
            End If
        Next


        '<<<<<<<<<<<<<<<<<< หัก
        For Each R As DataRow In ds_Table.Tables("Dec").Rows
            ' Deduction items in Dec go through the same lookup and write as the income items and
            ' use the same B_Diligent amount. A person is therefore recorded under each ticked
            ' item in either table.
            If R("ck") = True Then
                For Each rp As DataRow In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & cPeriod & "'  and AmountMonth='" & cmonth & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto=" & SqlQuoted(R("IncomeAuto")) & " and personID=" & rp("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The same add-or-overwrite choice applies to deductions. For example, a
                        ' stored 100 with 40 gives 140 under ckTypeAdd and 40 under ckTypeClr.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Bound in the order of the ? marks, with the amount first, as in the
                        ' income update.
                        cExecute.sqlParameter_Value("@p1", "DO", rp("B_Diligent"))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rp("PersonID"))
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
                        ' PersonID first and the amount last, matching the INSERT column list.
                        cExecute.sqlParameter_Value("@p1", "NM", rp("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", cPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", cmonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", R("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rp("B_Diligent"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Shown once after both loops finish, even when no item was ticked or no person was
        ' loaded.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any quote inside it, so ab'c becomes 'ab''c' and
    ''' stays one SQL string literal. Convert.ToString lets numbers and other non-string values pass
    ''' through the same path.
    ''' </summary>
    Private Shared Function SqlQuoted(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function
End Class
