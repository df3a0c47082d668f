' Moves each person's imported total from Tmp_Evvivo into PRT_Amount for payroll, after the user
' confirms. One query loads the people and their totals for the source month, period and year into
' the shared "Person" table. Then, for each ticked item in the "Incom" table and then in the "Dec"
' table, every loaded person gets their PRT_Amount row for the target month, period and year
' either updated or inserted. The shared Wh filter, ds_Table and cExecute fields carry state
' between these steps.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form
#Region "TorteRix"
    ''' <summary>
    ''' Copies each person's imported Tmp_Evvivo total into PRT_Amount for every ticked income
    ''' (Incom) and deduction (Dec) item. The source month, period and year come from mccMonth,
    ''' ccmPeriod and ccmYear; the target payroll month, period and year come from mccMonth1,
    ''' ccmPeriod1 and ccmYear1.
    ''' </summary>
    Public Sub TorteRix()
        ' The prompt shows the target month, period and year, meaning the values from mccMonth1,
        ' ccmPeriod1 and ccmYear1. Answering No leaves before any data is read or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & Me.Text & " " & TMsg.เดือน & " " & Me.mccMonth1.Text & "  " _
                            & TMsg.งวด & "  " & Me.ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " + TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        ' This empties the "Person" table so rows from an earlier run are not mixed in. Any
        ' exception is ignored, such as the one raised when the table does not exist yet on the
        ' first run.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' These blocks append a filter to the shared Wh string. It limits the query to people
        ' whose PRT_DataPay row has the flag for the target period set. A period text other than 1
        ' to 5 adds no filter.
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
        '----------------------------add PRT_DataPay----------------
        sqlStr = LoginTime.sqlPersonName & ",Tmp_Evvivo.Total_ as Money  " & LoginTime.sqlForm & _
            "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
            " INNER JOIN  Tmp_Evvivo ON (PNT_Person.PersonID =  Tmp_Evvivo.PersonID and Tmp_Evvivo.Year_='" & ccmYear.Value.Year & "' and Tmp_Evvivo.Period_='" & SqlText(ccmPeriod.Text) & "' and Tmp_Evvivo.Month_='" & SqlText(mccMonth.Value) & "')" _
            & LoginTime.L_Wh & " " & " " & Wh & "    Order by PNT_Person.PersonCode"
        ' Both joins are inner joins, so a person appears only with a PRT_DataPay row and a
        ' Tmp_Evvivo row for the source year, period and month. Each Tmp_Evvivo Total_ arrives in
        ' the Money column.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' The period is padded to two characters to match the stored AmountPeriod, so "1" becomes
        ' "01" and "10" stays "10".
        Dim Period1 As String = ccmPeriod1.Text.PadLeft(2, CType("0", Char))
        Dim Month As String
        Month = mccMonth1.Value
        ' The month is padded the same way, so 3 becomes "03" and 12 stays "12".
        Month = Month.PadLeft(2, CType("0", Char))
        For Each DrIncom As DataRow In ds_Table.Tables("Incom").Rows
            ' Only items whose ck column is True are transferred. Every loaded person is written
            ' once for each ticked item.
            If DrIncom("ck") = True Then
                For Each drPer As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ' The "ck" table is cleared before each lookup, so its row count reflects
                        ' only this person and item.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    ' This looks up an existing PRT_Amount row for the key of target period,
                    ' month, year, item and person.
                    sqlStr = "select PersonID From PRT_Amount" & _
                    " Where AmountPeriod='" & SqlText(Period1) & "'  and AmountMonth='" & SqlText(Month) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(DrIncom("IncomeAuto")) & "' and personID=" & drPer("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' An existing row is updated and a missing one is inserted, so each key ends
                    ' up with one row written by this run.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' ckTypeAdd adds the imported amount to the stored one, while ckTypeClr
                        ' replaces it. For example, with a stored 500 and a Money of 200, add
                        ' gives 700 and clear gives 200.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " & _
                             "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " & _
                             "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' @p1 to @p6 follow the order of the ? marks. In this update the amount
                        ' comes first and PersonID last.
                        cExecute.sqlParameter_Value("@p1", "DO", drPer("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period1)
                        cExecute.sqlParameter_Value("@p3", "NV", Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", DrIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", drPer("PersonID"))
                        ' Each write has its own transaction and commit, so rows written before a
                        ' failing person stay committed.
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
                        ' In the insert, the order follows the column list instead, so PersonID is
                        ' first and the amount last.
                        cExecute.sqlParameter_Value("@p1", "NM", drPer("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period1)
                        cExecute.sqlParameter_Value("@p3", "NV", Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", DrIncom("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", drPer("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        '---------------Dec-------------------
        For Each DrDec As DataRow In ds_Table.Tables("Dec").Rows
            ' Deduction items go through the same lookup, update or insert steps as income items.
            ' They use the same PRT_Amount table, keyed by their own IncomeAuto.
            If DrDec("ck") = True Then
                For Each drPer As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount" & _
                    " Where AmountPeriod='" & SqlText(Period1) & "'  and AmountMonth='" & SqlText(Month) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(DrDec("IncomeAuto")) & "' and personID=" & drPer("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " & _
                             "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " & _
                             "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The amount comes first here too, to match the first ? in the update.
                        cExecute.sqlParameter_Value("@p1", "DO", drPer("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period1)
                        cExecute.sqlParameter_Value("@p3", "NV", Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", DrDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", drPer("PersonID"))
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
                        ' PersonID comes first here to match the insert's column list.
                        cExecute.sqlParameter_Value("@p1", "NM", drPer("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", Period1)
                        cExecute.sqlParameter_Value("@p3", "NV", Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", DrDec("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", drPer("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' This message appears only after both the income loop and the deduction loop finish
        ' without an unhandled exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
#End Region
End Class
