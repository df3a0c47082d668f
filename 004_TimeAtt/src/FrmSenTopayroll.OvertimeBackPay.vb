' Copies overtime back pay from an earlier period into payroll amount records. It first loads each
' person's BackPay from TAP_OT_Old_Period for the chosen source year, month and period. Then, for
' every checked row of the Incom and Dec tables, it writes that amount into PRT_Amount for the
' target period, month and year, keyed by IncomeAuto and PersonID. An existing row is either
' increased or overwritten, depending on the ckTypeAdd and ckTypeClr options; otherwise a new row
' is inserted. The routine works through form-level fields of the partial class (ds_Table, Wh,
' sqlStr, cmdsqlStr, cExecute), so their contents carry over between calls.
Imports System.Management
Imports Microsoft.Office.Core
Imports TimeAtt.clsReg
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports TimeAtt.Common
Imports TimeAtt.ClosedXML.Excel

Imports HRPayroll

Partial Public Class FrmSenTopayroll


    Private Sub _BackPay()
        ' The prompt names the target month, period and year, taken from mccMonth1, ccmPeriod1 and
        ' ccmYear1. Answering No returns before any query or write is made.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน & " เงินตกเบิก " & TMsg.เดือน & " " & mccMonth1.Text & "  " & TMsg.งวด & "  " & ccmPeriod1.Text & "  " & TMsg.ปี & " " & ccmYear1.Value.Year & " " & TMsg.ส่งระบบเงินเดือนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            ' Emptying Person first keeps rows from an earlier run out of this one. The Try
            ' swallows the NullReferenceException raised when no Person table exists yet, because
            ' the DataTableCollection indexer returns Nothing for an unknown name.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only the period texts 1 to 5 add a PRT_DataPay flag filter, and any other text adds
        ' none. Each filter is appended to whatever Wh already holds.
        If ccmPeriod1.Text = "1" Then Wh &= " and PRT_DataPay.Period1=1 "
        If ccmPeriod1.Text = "2" Then Wh &= " and PRT_DataPay.Period2=1 "
        If ccmPeriod1.Text = "3" Then Wh &= " and PRT_DataPay.Period3=1 "
        If ccmPeriod1.Text = "4" Then Wh &= " and PRT_DataPay.Period4=1 "
        If ccmPeriod1.Text = "5" Then Wh &= " and PRT_DataPay.Period5=1 "
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",BackPay  " & M_Declared.LoginTime.sqlForm & _
        "  INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  "
        ' The source row is matched on ccmYear and mccMonth, while the writes below use ccmYear1
        ' and mccMonth1, so the source month can differ from the target month. Both sides share
        ' the period, and Val turns "3" into 3.
        sqlStr += " INNER JOIN  TAP_OT_Old_Period  ON (PNT_Person.PersonID =  TAP_OT_Old_Period.PersonID and TAP_OT_Old_Period.Y_ =" & ccmYear.Value.Year & " and  TAP_OT_Old_Period.M_ =" & mccMonth.Value & " And TAP_OT_Old_Period.Period_ = " & Val(ccmPeriod1.Text) & ")" & M_Declared.LoginTime.L_Wh & " " & " " & Wh & _
        "    Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person")

        ' Padding turns period "1" into "01" and month 7 into "07". This gives the two-character
        ' text that the PRT_Amount lookups and writes compare against.
        Dim xPeriod = ccmPeriod1.Text.PadLeft(2, "0")
        Dim xMonth = CStr(mccMonth1.Value)
        xMonth = xMonth.PadLeft(2, "0")

        ' Every checked Incom row receives every person's BackPay. With three rows checked, the
        ' same amount is written under three IncomeAuto codes.
        For Each r As DataRow In ds_Table.Tables("Incom").Rows
            If r("ck") = True Then

                For Each r1 As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ' Clearing ck makes the row count below reflect only this person and
                        ' IncomeAuto lookup.
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(xPeriod) & "'  and AmountMonth='" & SqlText(xMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(r("IncomeAuto")) & "' and personID=" & r1("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck")
                    ' An existing row is updated rather than inserted again, so each key keeps a
                    ' single row.
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' In add mode, a stored 500 plus a BackPay of 200 gives 700; in replace
                        ' mode the stored value becomes 200. If both boxes are checked, replace
                        ' applies because it is assigned second.
                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " & _
                            "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " & _
                            "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' Parameters are added in the order of the ? markers, so the amount comes
                        ' first and PersonID last.
                        cExecute.sqlParameter_Value("@p1", "DO", Format(r1("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", xPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", xMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", r1("PersonID"))
                        ' Each person's write runs in its own transaction. An exception stops the
                        ' loop, but writes already committed stay in place.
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
                        ' The insert follows its column list, so PersonID comes first here and the
                        ' amount last.
                        cExecute.sqlParameter_Value("@p1", "NM", r1("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", xPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", xMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(r1("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' Checked Dec rows go through the same lookup, then update or insert, using the same
        ' person rows and amounts.
        For Each r As DataRow In ds_Table.Tables("Dec").Rows
            If r("ck") = True Then

                For Each r1 As DataRow In ds_Table.Tables("Person").Rows
                    Try
                        ds_Table.Tables("ck").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    sqlStr = "select PersonID From PRT_Amount Where AmountPeriod='" & SqlText(xPeriod) & "'  and AmountMonth='" & SqlText(xMonth) & "' and AmountYear='" & ccmYear1.Value.Year & "' and IncomeAuto='" & SqlText(r("IncomeAuto")) & "' and personID=" & r1("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "ck")
                    If ds_Table.Tables("ck").Rows.Count > 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        If ckTypeAdd.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=Amountmoney + ? " & _
                            "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"

                        End If

                        If ckTypeClr.Checked = True Then
                            cmdsqlStr = " Update PRT_AMount set Amountmoney=? " & _
                            "   Where AmountPeriod=? and AmountMonth=? and AmountYear=? and IncomeAuto=? and personID=?"
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DO", Format(r1("BackPay"), CkDigi))
                        cExecute.sqlParameter_Value("@p2", "NV", xPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", xMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "NM", r1("PersonID"))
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
                        cExecute.sqlParameter_Value("@p1", "NM", r1("Personid"))
                        cExecute.sqlParameter_Value("@p2", "NV", xPeriod)
                        cExecute.sqlParameter_Value("@p3", "NV", xMonth)
                        cExecute.sqlParameter_Value("@p4", "NV", ccmYear1.Value.Year)
                        cExecute.sqlParameter_Value("@p5", "NV", r("IncomeAuto"))
                        cExecute.sqlParameter_Value("@p6", "DO", Format(r1("BackPay"), CkDigi))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    End If
                Next
            End If
        Next

        ' The completion message appears only after both loops finish without an exception.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
