' Copies each person's positive benefit total from TAP_BenifitJALTELIX into PRT_Amount, the
' payroll amount table, for the period, month and year picked on the form. After the user
' confirms, one query loads the qualifying people into the "Person" table. Each checked row of the
' "Incom" and "Dec" tables is then paired with every loaded person. For each pair, an existing
' PRT_Amount row is updated and a missing one is inserted. Every write commits in its own
' transaction, so rows written before a failure stay written.
Imports Janus.Windows.GridEX

Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

#Region "Bonus JALTELIX "
    ''' <summary>
    ''' Works against shared form state: ds_Table, da_Table, sqlStr, cmdsqlStr, Wh, cExecute and
    ''' CkDigi are all read or overwritten here, and the "Incom" and "Dec" tables must already be
    ''' loaded with a "ck" column.
    ''' </summary>
    Private Sub _BenifitJALTELIX()
        Dim _Row As DataRow
        Dim _Row1 As DataRow
        Dim _NewID As String
        Dim _Month As String
        Dim _Period As String
        Dim ex As Exception


        ' Answering No returns before any data is read or written.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน + " เงินพิเศษ   " _
                           + TMsg.เดือน + " " + mccMonth1.Text _
                           + "  " + TMsg.งวด + "  " + ccmPeriod1.Text + "  " + TMsg.ปี + " " + ccmYear1.Value.Year.ToString + " " + TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        Try
            ' Clears earlier rows so GetDataset below does not mix old people with the new result;
            ' any error from clearing is ignored.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex
        End Try

        ' Appends to the shared Wh filter rather than replacing it. A period of 1 to 5 requires
        ' the matching PRT_DataPay.PeriodN flag, and any other text adds no period filter.
        If ccmPeriod1.Text = "1" Then Wh = Wh + " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh = Wh + " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh = Wh + " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh = Wh + " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh = Wh + " and PRT_DataPay.Period5=1 "
        ' TotalBenifit is aliased as BackPay, the column both write loops read for the amount.
        sqlStr = LoginTime.sqlPersonName + ",TotalBenifit as  BackPay  " + LoginTime.sqlForm + "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        ' The benefit join uses ccmYear and mccMonth, while the PRT_Amount checks and writes below
        ' use ccmYear1 and mccMonth1. Only benefits above zero are returned, so people with zero
        ' or negative totals get no payroll row.
        sqlStr = sqlStr + (" INNER JOIN  TAP_BenifitJALTELIX  ON (PNT_Person.PersonID =  TAP_BenifitJALTELIX.PersonID and TAP_BenifitJALTELIX.Y_ ='" & ccmYear.Value.Year _
                        & "' and  TAP_BenifitJALTELIX.M_ ='" & Convert.ToString(mccMonth.Value).Replace("'", "''") & "' And  TAP_BenifitJALTELIX.P_ = '" & ccmPeriod1.Text.Replace("'", "''") & "'  " _
                        & "and TAP_BenifitJALTELIX.TotalBenifit  >0     )" & LoginTime.L_Wh & " " & " " & Wh & _
                       "         Order by PNT_Person.PersonCode")

        ' The final False argument is passed unchanged to GetDataset; its effect is decided inside
        ' that method.
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        ' PRT_Amount stores period and month as two-character text, so period "1" becomes "01" and
        ' month 3 becomes "03".
        _Period = ccmPeriod1.Text.PadLeft(2, "0")
        _Month = mccMonth1.Value
        _Month = _Month.PadLeft(2, "0")
        ' Each checked income code receives the person's full BackPay. Two checked codes mean the
        ' same amount is written twice under different IncomeAuto values.
        For Each _Row In ds_Table.Tables("Incom").Rows
            If _Row("ck") = True Then
                ' Runs one existence query per person per code. Three checked codes and 200 people
                ' give 600 lookups and 600 writes.
                For Each _Row1 In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex
                    End Try

                    ' The key is period, month, year, IncomeAuto and PersonID; any row returned
                    ' means the amount already exists and is updated instead of duplicated.
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" + _Period.Replace("'", "''") + "'  and AmountMonth='" + _Month.Replace("'", "''") + "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Convert.ToString(_Row("IncomeAuto")).Replace("'", "''") _
                             & "' and personID=" & _Row1("PersonID")

                    da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                    ' An update or insert is chosen from the lookup just made, not from any
                    ' earlier result.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' If both options are checked, the replace statement set next wins because
                        ' it is assigned last.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        ' Replace mode overwrites the amount, so running the transfer twice leaves
                        ' the same value. Add mode accumulates, so a second run doubles it.
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=?   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=? "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The statement uses positional ? markers, so these calls follow the
                        ' marker order: amount first, then the five key values. Reorder them
                        ' together with the SQL.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(_Row1("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", _Period)
                        cExecute.sqlParameter_Value("@p3", "NV", _Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Row("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", _Row1("PersonID"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Else
                        ' For a new row, the amount is written as-is; add and replace modes behave
                        ' the same.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Here PersonID is the first marker and the amount the last, so the
                        ' parameter order differs from the update branch.
                        cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", _Row1("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", _Period)
                        cExecute.sqlParameter_Value("@p3", "NV", _Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Row("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(_Row1("BackPay"), CkDigi))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next
        ' Repeats the income pass for checked deduction codes. The same positive BackPay is
        ' written under each deduction's IncomeAuto with the same update-or-insert rule.
        For Each _Row In ds_Table.Tables("Dec").Rows
            If _Row("ck") = True Then
                For Each _Row1 In ds_Table.Tables("Person").Rows

                    Try
                        ds_Table.Tables("ck").Clear()
                        FileSystem.Reset()
                    Catch ex
                    End Try

                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" + _Period.Replace("'", "''") + "'  and AmountMonth='" + _Month.Replace("'", "''") + "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & Convert.ToString(_Row("IncomeAuto")).Replace("'", "''") _
                             & "' and personID=" & _Row1("PersonID")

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
                        cExecute.sqlParameter_Value("@p1", "DO", Format(_Row1("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", _Period)
                        cExecute.sqlParameter_Value("@p3", "NV", _Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Row("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", _Row1("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", _Row1("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", _Period)
                        cExecute.sqlParameter_Value("@p3", "NV", _Month)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", _Row("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(_Row1("BackPay"), CkDigi))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' Shown once both loops finish. Any exception from the queries or writes propagates before
        ' this point, leaving earlier commits in place.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub
#End Region

End Class
