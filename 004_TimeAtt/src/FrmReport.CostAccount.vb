' Builds a per-person, per-day cost-accounting staging table for this report form and replaces the
' contents of the server table TmpCostACC with it. TmpCostAcc first loads the persons matching the
' form's filters into the "Navigation" table of ds_Table. For each person it loads their
' TAP_WorkPigeon rows for the date range ccb1 to ccb2 into "N1", and turns each day row into one
' or three rows of an in-memory DataTable. That DataTable is then bulk-copied into TmpCostACC
' after the table is truncated. The progress bar and the xgp1/xgp2 controls are shown during the
' work and hidden after the upload.
Imports System.Data.SqlClient
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Sub TmpCostAcc()
        ' CheckBox10 picks which base WHERE fragment from LoginTime starts the person filter:
        ' L_Wh_NoResig when checked, L_Wh otherwise.
        Dim NoRes As Boolean = CheckBox10.Checked
        Dim strWhNoRes As String
        If NoRes Then
            strWhNoRes = LoginTime.L_Wh_NoResig
        Else
            strWhNoRes = LoginTime.L_Wh
        End If

        Dim I(2) As Int32
        Dim S(3) As Int32
        Dim J(2) As Long

        ' The text from _Wh() and then empType() is appended directly after LoginTime.sqlForm and
        ' the chosen fragment, so all of these pieces must join into one valid SELECT.
        Dim sqlWhere As String = _Wh()
        sqlWhere += empType()
        Try
            ' DataSet.Tables returns Nothing for a table that is not there yet, so Clear throws on
            ' the first run; the empty Catch lets that first fill go ahead.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.Cmb4ID  " & LoginTime.sqlForm & strWhNoRes & "  " & sqlWhere
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        ' J(0) is the person count and the divisor for progress; J(1) counts the persons processed
        ' so far.
        J(1) = 0 : J(2) = 0 : J(0) = ds_Table.Tables("Navigation").Rows.Count

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True


        ' Every column here has the same name as a TmpCostACC column and is mapped one-to-one
        ' below, so a new column needs both an Add here and a ColumnMappings entry.
        Dim dtTas As New DataTable()

        dtTas.Columns.Add("PersonID", GetType(Double))
        dtTas.Columns.Add("WorkD", GetType(Date))
        dtTas.Columns.Add("Group1", GetType(Double))
        dtTas.Columns.Add("Group2", GetType(Double))

        ' typeAcc marks the row kind: 1 is the person's own day row, 2 is a negated copy, and 3 is
        ' a positive copy charged to the day's other group.
        dtTas.Columns.Add("typeAcc", GetType(Int32))

        dtTas.Columns.Add("Work_TimeE", GetType(String))
        dtTas.Columns.Add("Work_TimeS", GetType(String))
        dtTas.Columns.Add("Work_TimeTotal", GetType(String))
        dtTas.Columns.Add("RateMoney", GetType(Double))

        dtTas.Columns.Add("WorkH", GetType(Int32))
        dtTas.Columns.Add("WorkB", GetType(Double))
        dtTas.Columns.Add("OT1H", GetType(Int32))
        dtTas.Columns.Add("OT1B", GetType(Double))
        dtTas.Columns.Add("OT2H", GetType(Int32))
        dtTas.Columns.Add("OT2B", GetType(Double))
        dtTas.Columns.Add("OT3H", GetType(Int32))
        dtTas.Columns.Add("OT3B", GetType(Double))
        dtTas.Columns.Add("OT4H", GetType(Int32))
        dtTas.Columns.Add("OT4B", GetType(Double))
        dtTas.Columns.Add("OT5H", GetType(Int32))
        dtTas.Columns.Add("OT5B", GetType(Double))


        dtTas.Columns.Add("LeaveI", GetType(Double))
        dtTas.Columns.Add("LeaveD", GetType(Double))
        dtTas.Columns.Add("Absent", GetType(Double))
        dtTas.Columns.Add("Late", GetType(Double))
        dtTas.Columns.Add("Beforce", GetType(Double))

        dtTas.Columns.Add("S1", GetType(Double))
        dtTas.Columns.Add("S2", GetType(Double))
        dtTas.Columns.Add("S3", GetType(Double))

        dtTas.Columns.Add("InCom1", GetType(Double))
        dtTas.Columns.Add("InCom2", GetType(Double))

        dtTas.Columns.Add("ACC_Pay", GetType(Double))
        dtTas.Columns.Add("ACC_TotalTime", GetType(Double))

        For Each row As DataRow In ds_Table.Tables("Navigation").Rows
            Dim rowTas As DataRow
            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception
            End Try

            ' Selects this person's day rows within the inclusive date range, with the dates
            ' formatted by ConvertDate, in Order_no order.
            sqlStr = "SELECT  * FROM   TAP_WorkPigeon  Where   PersonID  =" & row!personid & _
                     " and   work_Date   >= '" & ConvertDate(ccb1.Value) & "' AND   work_Date   <=  '" & ConvertDate(ccb2.Value) & "'   " & _
                     "  Order by Order_no asc "
            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)


            For Each row2 As DataRow In ds_Table.Tables("N1").Rows
                ' The type 1 row copies the stored values unchanged, with both Group1 and Group2
                ' set to the person's Cmb4ID.
                rowTas = dtTas.NewRow

                rowTas("PersonID") = row("PersonID")
                rowTas("WorkD") = row2!work_Date
                rowTas("Group1") = row!Cmb4ID
                rowTas("Group2") = row!Cmb4ID
                rowTas("typeAcc") = 1
                rowTas("Work_TimeE") = row2!Work_TimeE
                rowTas("Work_TimeS") = row2!Work_TimeS
                rowTas("Work_TimeTotal") = row2!Work_TimeTotal
                rowTas("RateMoney") = row2!RateMoney

                rowTas("WorkH") = row2!WorkH
                rowTas("WorkB") = row2!WorkB
                rowTas("OT1H") = row2!OT1H
                rowTas("OT1B") = row2!OT1B
                rowTas("OT2H") = row2!OT2H
                rowTas("OT2B") = row2!OT2B
                rowTas("OT3H") = row2!OT3H
                rowTas("OT3B") = row2!OT3B
                rowTas("OT4H") = row2!OT4H
                rowTas("OT4B") = row2!OT4B
                rowTas("OT5H") = row2!OT5H
                rowTas("OT5B") = row2!OT5B

                rowTas("LeaveI") = row2!LeaveI
                rowTas("LeaveD") = row2!LeaveD
                rowTas("Absent") = row2!Absent
                rowTas("Late") = row2!Late
                rowTas("Beforce") = row2!Beforce
                rowTas("S1") = row2!S1
                rowTas("S2") = row2!S2
                rowTas("S3") = row2!S3

                rowTas("InCom1") = row2!InCom1
                rowTas("InCom2") = row2!InCom2
                ' Val of the value concatenated with "" turns DBNull into 0, so a null becomes 0
                ' and "12.5" becomes 12.5. Only type 1 rows carry ACC_Pay and ACC_TotalTime; types
                ' 2 and 3 set both to 0.
                rowTas("ACC_Pay") = Val(row2!ACC_Pay & "")
                rowTas("ACC_TotalTime") = Val(row2!ACC_TotalTime & "")

                ' An exception from Rows.Add is discarded, and the loop continues without that
                ' row.
                Try
                    dtTas.Rows.Add(rowTas)
                Catch Ex As Exception
                End Try


                ' AndAlso stops evaluation at a DBNull, so the comparison only runs on two real
                ' group IDs. Example: Cmb4ID 5 and TAM_GroupProduct1ID 8 give rows (Group1 5, +),
                ' (Group1 5, −) and (Group1 8, +). Summed by Group1, group 5 nets to zero and the
                ' day's figures land on group 8.
                If Not IsDBNull(row!Cmb4ID) AndAlso Not IsDBNull(row2!TAM_GroupProduct1ID) AndAlso row!Cmb4ID <> row2!TAM_GroupProduct1ID Then
                    rowTas = dtTas.NewRow

                    rowTas("PersonID") = row("PersonID")
                    rowTas("WorkD") = row2!work_Date
                    rowTas("Group1") = row!Cmb4ID
                    rowTas("Group2") = row2!TAM_GroupProduct1ID
                    rowTas("typeAcc") = 2
                    rowTas("Work_TimeE") = row2!Work_TimeE
                    rowTas("Work_TimeS") = row2!Work_TimeS
                    rowTas("Work_TimeTotal") = row2!Work_TimeTotal
                    rowTas("RateMoney") = row2!RateMoney


                    ' Each value passes through Val before negating, so a null becomes 0 here
                    ' while the type 1 row keeps DBNull. A WorkH of 8 is stored as -8 in the Int32
                    ' column.
                    rowTas("WorkH") = (-1) * Val(row2!WorkH & "")
                    rowTas("WorkB") = (-1) * Val(row2!WorkB & "")
                    rowTas("OT1H") = (-1) * Val(row2!OT1H & "")
                    rowTas("OT1B") = (-1) * Val(row2!OT1B & "")
                    rowTas("OT2H") = (-1) * Val(row2!OT2H & "")
                    rowTas("OT2B") = (-1) * Val(row2!OT2B & "")
                    rowTas("OT3H") = (-1) * Val(row2!OT3H & "")
                    rowTas("OT3B") = (-1) * Val(row2!OT3B & "")
                    rowTas("OT4H") = (-1) * Val(row2!OT4H & "")
                    rowTas("OT4B") = (-1) * Val(row2!OT4B & "")
                    rowTas("OT5H") = (-1) * Val(row2!OT5H & "")
                    rowTas("OT5B") = (-1) * Val(row2!OT5B & "")

                    rowTas("LeaveI") = (-1) * Val(row2!LeaveI & "")
                    rowTas("LeaveD") = (-1) * Val(row2!LeaveD & "")
                    rowTas("Absent") = (-1) * Val(row2!Absent & "")
                    rowTas("Late") = (-1) * Val(row2!Late & "")
                    rowTas("Beforce") = (-1) * Val(row2!Beforce & "")
                    rowTas("S1") = (-1) * Val(row2!S1 & "")
                    rowTas("S2") = (-1) * Val(row2!S2 & "")
                    rowTas("S3") = (-1) * Val(row2!S3 & "")

                    rowTas("InCom1") = (-1) * Val(row2!InCom1 & "")
                    rowTas("InCom2") = (-1) * Val(row2!InCom2 & "")
                    rowTas("ACC_Pay") = 0
                    rowTas("ACC_TotalTime") = 0
                    Try
                        dtTas.Rows.Add(rowTas)
                    Catch Ex As Exception
                    End Try

                    ' The type 3 row copies the raw values like type 1, so nulls stay DBNull in
                    ' it, but it goes to Group1 = TAM_GroupProduct1ID and Group2 = Cmb4ID.
                    rowTas = dtTas.NewRow

                    rowTas("PersonID") = row("PersonID")
                    rowTas("WorkD") = row2!work_Date
                    rowTas("Group1") = row2!TAM_GroupProduct1ID
                    rowTas("Group2") = row!Cmb4ID
                    rowTas("typeAcc") = 3
                    rowTas("Work_TimeE") = row2!Work_TimeE
                    rowTas("Work_TimeS") = row2!Work_TimeS
                    rowTas("Work_TimeTotal") = row2!Work_TimeTotal
                    rowTas("RateMoney") = row2!RateMoney

                    rowTas("WorkH") = row2!WorkH
                    rowTas("WorkB") = row2!WorkB
                    rowTas("OT1H") = row2!OT1H
                    rowTas("OT1B") = row2!OT1B
                    rowTas("OT2H") = row2!OT2H
                    rowTas("OT2B") = row2!OT2B
                    rowTas("OT3H") = row2!OT3H
                    rowTas("OT3B") = row2!OT3B
                    rowTas("OT4H") = row2!OT4H
                    rowTas("OT4B") = row2!OT4B
                    rowTas("OT5H") = row2!OT5H
                    rowTas("OT5B") = row2!OT5B

                    rowTas("LeaveI") = row2!LeaveI
                    rowTas("LeaveD") = row2!LeaveD
                    rowTas("Absent") = row2!Absent
                    rowTas("Late") = row2!Late
                    rowTas("Beforce") = row2!Beforce
                    rowTas("S1") = row2!S1
                    rowTas("S2") = row2!S2
                    rowTas("S3") = row2!S3

                    rowTas("InCom1") = row2!InCom1
                    rowTas("InCom2") = row2!InCom2
                    rowTas("ACC_Pay") = 0
                    rowTas("ACC_TotalTime") = 0
                    Try
                        dtTas.Rows.Add(rowTas)
                    Catch Ex As Exception
                    End Try

                End If

            Next

            ' DoEvents runs once per person so the form keeps repainting during the loop. The bar
            ' is updated only on every 15th person and only while it is below BarMax. Example: 45
            ' of 300 persons done gives Int(45 / 300 * 100) = 15.
            J(1) += 1
            Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And J(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(J(1) / J(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next

        ' The Finally closes this connection whether the truncate or the bulk copy succeeds or
        ' throws.
        Dim StrConnet As New SqlConnection(sqlcon)
        Try
        StrConnet.Open()
        ' The truncate empties TmpCostACC before the upload, so after a complete run the table
        ' holds only the rows built here.
        Dim sqlComm As New SqlClient.SqlCommand("truncate table  TmpCostACC ", StrConnet)
        sqlComm.ExecuteNonQuery()
        Dim sqlBulk As New SqlBulkCopy(StrConnet)
        ' Rows are sent in batches of 1000; NotifyAfter only governs when the SqlRowsCopied event
        ' would be raised.
        sqlBulk.BatchSize = 1000
        sqlBulk.NotifyAfter = 10000
        sqlBulk.DestinationTableName = "TmpCostACC"
        ' Once explicit mappings exist, columns are matched by these names rather than by
        ' position.
        sqlBulk.ColumnMappings.Add("PersonID", "PersonID")
        sqlBulk.ColumnMappings.Add("WorkD", "WorkD")
        sqlBulk.ColumnMappings.Add("Group1", "Group1")
        sqlBulk.ColumnMappings.Add("Group2", "Group2")
        sqlBulk.ColumnMappings.Add("typeAcc", "typeAcc")
        sqlBulk.ColumnMappings.Add("Work_TimeE", "Work_TimeE")
        sqlBulk.ColumnMappings.Add("Work_TimeS", "Work_TimeS")
        sqlBulk.ColumnMappings.Add("Work_TimeTotal", "Work_TimeTotal")
        sqlBulk.ColumnMappings.Add("RateMoney", "RateMoney")

        sqlBulk.ColumnMappings.Add("WorkH", "WorkH")
        sqlBulk.ColumnMappings.Add("WorkB", "WorkB")
        sqlBulk.ColumnMappings.Add("OT1H", "OT1H")
        sqlBulk.ColumnMappings.Add("OT1B", "OT1B")
        sqlBulk.ColumnMappings.Add("OT2H", "OT2H")
        sqlBulk.ColumnMappings.Add("OT2B", "OT2B")
        sqlBulk.ColumnMappings.Add("OT3H", "OT3H")
        sqlBulk.ColumnMappings.Add("OT3B", "OT3B")
        sqlBulk.ColumnMappings.Add("OT4H", "OT4H")
        sqlBulk.ColumnMappings.Add("OT4B", "OT4B")
        sqlBulk.ColumnMappings.Add("OT5H", "OT5H")
        sqlBulk.ColumnMappings.Add("OT5B", "OT5B")

        sqlBulk.ColumnMappings.Add("LeaveI", "LeaveI")
        sqlBulk.ColumnMappings.Add("LeaveD", "LeaveD")
        sqlBulk.ColumnMappings.Add("Absent", "Absent")
        sqlBulk.ColumnMappings.Add("Late", "Late")
        sqlBulk.ColumnMappings.Add("Beforce", "Beforce")
        sqlBulk.ColumnMappings.Add("S1", "S1")
        sqlBulk.ColumnMappings.Add("S2", "S2")
        sqlBulk.ColumnMappings.Add("S3", "S3")

        sqlBulk.ColumnMappings.Add("InCom1", "InCom1")
        sqlBulk.ColumnMappings.Add("InCom2", "InCom2")
        sqlBulk.ColumnMappings.Add("ACC_Pay", "ACC_Pay")
        sqlBulk.ColumnMappings.Add("ACC_TotalTime", "ACC_TotalTime")
        ' WriteToServer sends every row that dtTas holds, including the extra type 2 and type 3
        ' rows for days whose group differs from the person's.
        sqlBulk.WriteToServer(dtTas)
        sqlBulk.Close()
        Finally
            StrConnet.Close()
        End Try

        ' These two controls are hidden only after the upload returns normally.
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
End Class
