' Copies each selected person's TAP_SUMMER.TotalSalaryPay into PRT_Amount rows for every checked
' row of the "Incom" and "Dec" tables, keyed by the chosen period, month and year. summer_ asks
' for confirmation and loads the people. For each checked row and each person, it looks up an
' existing PRT_Amount row. It then updates that row or inserts a new one, each write in its own
' transaction. The ds_Table, da_Table, Wh, sqlStr, cmdsqlStr and cExecute members are shared with
' the rest of the form, and SqlLiteral escapes values placed directly into the lookup query.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

#End Region

    Sub summer_()
        Dim rsemp As DataRow
        Dim rsift As DataRow
        Dim sMonth As String
        Dim Yr As String
        Dim sPeriod As String
        ' Answering No leaves before any table is cleared or any row is written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " " & TMsg.พักร้อน & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then Exit Sub


        ' Emptying "Person" keeps rows from an earlier run out of this one; any exception, such as
        ' the table not existing yet, is ignored.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Period text "1" to "5" restricts people to those flagged for that pay period in
        ' PRT_DataPay; any other text adds no period filter. Wh is appended to, not reassigned.
        If ccmPeriod1.Text = "1" Then Wh = Wh & " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh = Wh & " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh = Wh & " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh = Wh & " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh = Wh & " and PRT_DataPay.Period5=1 "

        ' The TotalSalaryPay column is aliased as Money, which both write branches read as
        ' rsemp("Money").
        sqlStr = LoginTime.sqlPersonName & ",TAP_SUMMER.TotalSalaryPay " & " Money" & "  " & LoginTime.sqlForm & "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & " INNER JOIN  TAP_SUMMER " & " ON (PNT_Person.PersonID =  TAP_SUMMER.PersonID " & " )" & LoginTime.L_Wh & "  " & Wh & _
                 "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Period and month are zero-padded to two characters, so period "3" becomes "03" and month
        ' 7 becomes "07"; the year is used unpadded.
        sPeriod = ccmPeriod1.Text.PadLeft(2, "0")
        sMonth = CStr(mccMonth1.Value)
        sMonth = sMonth.PadLeft(2, "0")

        ' Only rows whose ck column is True are written; their IncomeAuto value becomes part of
        ' the PRT_Amount key.
        For Each rsift In ds_Table.Tables("Incom").Rows
            If rsift("ck") = True Then
                For Each rsemp In ds_Table.Tables("Person").Rows

                    Try
                        ' The "ck" table is reused for every person, so it is emptied first and
                        ' Rows.Count then reflects only this lookup.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try

                    ' Here values are concatenated as literals, so SqlLiteral doubles any single
                    ' quote; PersonID is inserted without quotes.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(sPeriod) & "'  and AmountMonth='" & SqlLiteral(sMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(rsift("IncomeAuto")) & "' and personID=" & rsemp("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

                    ' An existing row for this period, month, year, IncomeAuto and person is
                    ' updated; otherwise a new row is inserted.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then

                        ' Each statement gets its own connExecute and is committed immediately, so
                        ' rows written before a later failure stay written.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' ckTypeAdd accumulates, so an existing 1000 plus Money 500 gives 1500;
                        ' ckTypeClr overwrites it with 500. If both are checked, the ckTypeClr
                        ' statement is kept because it is assigned second.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " & _
                                "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " & _
                                  "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Parameters fill the ? placeholders by position: money first, then the
                        ' WHERE columns in the order they appear in the statement.
                        cExecute.sqlParameter_Value("@p1", "DO", rsemp("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rsift("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rsemp("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The insert lists PersonID first and AmountMoney last, so the parameter
                        ' order below differs from the update branch.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney) " & _
                     " VALUES(?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", rsemp("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rsift("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rsemp("Money"))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Checked "Dec" rows go through the same lookup, update or insert steps. The amount
        ' written is again the person's Money, keyed by the Dec row's IncomeAuto.
        For Each rsift In ds_Table.Tables("Dec").Rows
            If rsift("ck") = True Then

                For Each rsemp In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlLiteral(sPeriod) & "'  and AmountMonth='" & SqlLiteral(sMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlLiteral(rsift("IncomeAuto")) & "' and personID=" & rsemp("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' A match means an update and no match means an insert, exactly as in the
                    ' "Incom" loop.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The add and overwrite choice follows the same checkbox rule as above.
                        If ckTypeAdd.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " & _
                               "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " & _
                               "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", rsemp("Money"))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rsift("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", rsemp("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", rsemp("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", sPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", sMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", rsift("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", rsemp("Money"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' This is reached only after both loops finish; an exception thrown inside them leaves the
        ' method before this message.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

    ''' <summary>
    ''' Converts the value with Convert.ToString and doubles single quotes so it can sit inside a
    ''' quoted SQL literal, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
