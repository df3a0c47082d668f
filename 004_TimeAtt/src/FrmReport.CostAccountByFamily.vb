' Builds a cost-accounting work table in the TmpCostACC SQL table from per-day records of the
' selected people, split by group. TmpCostAcc_CMFamily first loads each person's ID and home group
' (Cmb2ID) into the shared ds_Table "Navigation" table. For each person it then loads their
' TAP_WorkPigeon rows in the ccb1–ccb2 date range into "N1" and turns each one into one to three
' rows of an in-memory table. Finally it empties TmpCostACC and bulk-copies the in-memory table
' into it, while the progress bar and the xgp1/xgp2 panels show progress.
Imports ClosedXML.Excel
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    Sub TmpCostAcc_CMFamily()

        Dim _MenuCheck As Boolean
        Dim IfM1 As String
        ' CheckBox10 chooses which prepared filter text from M_Declared.LoginTime ends the person
        ' query: L_Wh_NoResig when checked, L_Wh otherwise.
        _MenuCheck = CheckBox10.Checked
        If _MenuCheck Then
            IfM1 = M_Declared.LoginTime.L_Wh_NoResig
        Else
            IfM1 = M_Declared.LoginTime.L_Wh
        End If
        Dim amont(2) As Integer
        Dim amont1(3) As Integer
        Dim CountData(2) As Int64
        ' The clauses returned by _Wh() and empType() go after the chosen filter, so they must be
        ' text that can follow it in the WHERE part.
        Dim _sqlCMB As String = _Wh()
        _sqlCMB &= empType()
        Try
            ' The Try lets the first run pass when "Navigation" does not exist yet in ds_Table;
            ' later runs clear the previous result before reloading it.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try


        ' Only Personid and Cmb2ID are read; Cmb2ID is each person's home group and becomes Group1
        ' on every row built for that person.
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.Cmb2ID  " &
          M_Declared.LoginTime.sqlForm & IfM1 &
        "  " & _sqlCMB
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        ' CountData(0) holds the number of people and CountData(1) counts those processed; these
        ' two drive the progress percentage.
        CountData(1) = 0
        CountData(2) = 0
        CountData(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True
        xgp2.Visible = True

        ' Column names here match TmpCostACC exactly, because the bulk copy below maps each column
        ' by the same name on both sides.
        Dim xTable As New DataTable
        xTable.Columns.Add("PersonID", GetType(Double))
        xTable.Columns.Add("WorkD", GetType(Date))
        xTable.Columns.Add("Group1", GetType(Double))
        xTable.Columns.Add("Group2", GetType(Double))

        xTable.Columns.Add("typeAcc", GetType(Int32))
        xTable.Columns.Add("Work_TimeE", GetType(String))
        xTable.Columns.Add("Work_TimeS", GetType(String))
        xTable.Columns.Add("Work_TimeTotal", GetType(String))
        xTable.Columns.Add("RateMoney", GetType(Double))
        xTable.Columns.Add("WorkH", GetType(Int32))
        xTable.Columns.Add("WorkB", GetType(Double))
        xTable.Columns.Add("OT1H", GetType(Int32))
        xTable.Columns.Add("OT1B", GetType(Double))
        xTable.Columns.Add("OT2H", GetType(Int32))
        xTable.Columns.Add("OT2B", GetType(Double))
        xTable.Columns.Add("OT3H", GetType(Int32))
        xTable.Columns.Add("OT3B", GetType(Double))
        xTable.Columns.Add("OT4H", GetType(Int32))
        xTable.Columns.Add("OT4B", GetType(Double))
        xTable.Columns.Add("OT5H", GetType(Int32))
        xTable.Columns.Add("OT5B", GetType(Double))
        xTable.Columns.Add("LeaveI", GetType(Double))
        xTable.Columns.Add("LeaveD", GetType(Double))
        xTable.Columns.Add("Absent", GetType(Double))
        xTable.Columns.Add("Late", GetType(Double))
        xTable.Columns.Add("Beforce", GetType(Double))
        xTable.Columns.Add("S1", GetType(Double))
        xTable.Columns.Add("S2", GetType(Double))
        xTable.Columns.Add("S3", GetType(Double))
        xTable.Columns.Add("InCom1", GetType(Double))
        xTable.Columns.Add("InCom2", GetType(Double))
        xTable.Columns.Add("ACC_Pay", GetType(Double))
        xTable.Columns.Add("ACC_TotalTime", GetType(Double))

        For Each dr As DataRow In ds_Table.Tables("Navigation").Rows
            Try
                ' "N1" is reused for every person, so it is cleared first; otherwise one person's
                ' days would pile onto the next person's.
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try
            ' One query per person, with the range inclusive at both ends and rows in work_Date
            ' then Order_no order, so several rows on one date keep their Order_no order.
            sqlStr = "SELECT  * FROM   TAP_WorkPigeon  Where   PersonID  =" & dr("personid") &
                     " and   work_Date   >= '" & ConvertDate(ccb1.Value) & "' AND   work_Date   <=  '" & ConvertDate(ccb2.Value) & "'" &
                     "        Order by        work_Date,   Order_no asc     "
            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)


            For Each dr2 As DataRow In ds_Table.Tables("N1").Rows
                ' A typeAcc 1 row copies the day as it stands, charged to the person's own group
                ' in both Group1 and Group2.
                Dim ax As DataRow = xTable.NewRow
                ax("PersonID") = dr("PersonID")
                ax("WorkD") = dr2("work_Date")
                ax("Group1") = dr("Cmb2ID")
                ax("Group2") = dr("Cmb2ID")
                ax("typeAcc") = 1
                ax("Work_TimeE") = dr2("Work_TimeE")
                ax("Work_TimeS") = dr2("Work_TimeS")
                ax("Work_TimeTotal") = dr2("Work_TimeTotal")
                ax("RateMoney") = dr2("RateMoney")
                ax("WorkH") = dr2("WorkH")
                ax("WorkB") = dr2("WorkB")
                ax("OT1H") = dr2("OT1H")
                ax("OT1B") = dr2("OT1B")
                ax("OT2H") = dr2("OT2H")
                ax("OT2B") = dr2("OT2B")
                ax("OT3H") = dr2("OT3H")
                ax("OT3B") = dr2("OT3B")
                ax("OT4H") = dr2("OT4H")
                ax("OT4B") = dr2("OT4B")
                ax("OT5H") = dr2("OT5H")
                ax("OT5B") = dr2("OT5B")
                ax("LeaveI") = dr2("LeaveI")
                ax("LeaveD") = dr2("LeaveD")
                ax("Absent") = dr2("Absent")
                ax("Late") = dr2("Late")
                ax("Beforce") = dr2("Beforce")
                ax("S1") = dr2("S1")
                ax("S2") = dr2("S2")
                ax("S3") = dr2("S3")
                ax("InCom1") = dr2("InCom1")
                ax("InCom2") = dr2("InCom2")
                ' Appending "" before Val turns a DBNull ACC_Pay or ACC_TotalTime into 0 rather
                ' than an error; these two totals are kept only on typeAcc 1 rows.
                ax("ACC_Pay") = Val(dr2("ACC_Pay") & "")
                ax("ACC_TotalTime") = Val(dr2("ACC_TotalTime") & "")

                Try
                    ' A row that fails to add is skipped with no message, and processing goes on
                    ' with the next day.
                    xTable.Rows.Add(ax)
                Catch ex As Exception

                End Try


                ' When the day was worked under a group (TAM_GroupProduct1ID) other than the home
                ' group, the day is moved across with a pair of offsetting rows. The DBNull checks
                ' keep the comparison from running on a missing group, so such days get only the
                ' typeAcc 1 row.
                If Not IsDBNull(dr("Cmb2ID")) AndAlso Not IsDBNull(dr2("TAM_GroupProduct1ID")) AndAlso dr("Cmb2ID") <> dr2("TAM_GroupProduct1ID") Then
                    ax = xTable.NewRow
                    ax("PersonID") = dr("PersonID")
                    ax("WorkD") = dr2("work_Date")
                    ax("Group1") = dr("Cmb2ID")
                    ax("Group2") = dr2("TAM_GroupProduct1ID")
                    ' typeAcc 2 takes the amounts back out of the home group, with Group2 naming
                    ' the group worked for. For example, home group 5, worked group 7 and WorkH 8
                    ' give rows (5,5,type 1,+8), (5,7,type 2,−8) and (7,5,type 3,+8). Summed by
                    ' Group1, group 5 nets 0 and group 7 gets 8.
                    ax("typeAcc") = 2
                    ax("Work_TimeE") = dr2("Work_TimeE")
                    ax("Work_TimeS") = dr2("Work_TimeS")
                    ax("Work_TimeTotal") = dr2("Work_TimeTotal")
                    ax("RateMoney") = dr2("RateMoney")

                    ' The Val(... & "") form makes a DBNull amount 0 before it is negated, so −1 *
                    ' Val("") gives 0.
                    ax("WorkH") = -1 * Val(dr2("WorkH") & "")
                    ax("WorkB") = -1 * Val(dr2("WorkB") & "")
                    ax("OT1H") = -1 * Val(dr2("OT1H") & "")
                    ax("OT1B") = -1 * Val(dr2("OT1B") & "")
                    ax("OT2H") = -1 * Val(dr2("OT2H") & "")
                    ax("OT2B") = -1 * Val(dr2("OT2B") & "")
                    ax("OT3H") = -1 * Val(dr2("OT3H") & "")
                    ax("OT3B") = -1 * Val(dr2("OT3B") & "")
                    ax("OT4H") = -1 * Val(dr2("OT4H") & "")
                    ax("OT4B") = -1 * Val(dr2("OT4B") & "")
                    ax("OT5H") = -1 * Val(dr2("OT5H") & "")
                    ax("OT5B") = -1 * Val(dr2("OT5B") & "")
                    ax("LeaveI") = -1 * Val(dr2("LeaveI") & "")
                    ax("LeaveD") = -1 * Val(dr2("LeaveD") & "")
                    ax("Absent") = -1 * Val(dr2("Absent") & "")
                    ax("Late") = -1 * Val(dr2("Late") & "")
                    ax("Beforce") = -1 * Val(dr2("Beforce") & "")
                    ax("S1") = -1 * Val(dr2("S1") & "")
                    ax("S2") = -1 * Val(dr2("S2") & "")
                    ax("S3") = -1 * Val(dr2("S3") & "")
                    ax("InCom1") = -1 * Val(dr2("InCom1") & "")
                    ax("InCom2") = -1 * Val(dr2("InCom2") & "")
                    ' Pay and total time are zeroed on both moving rows so they are counted once,
                    ' on the typeAcc 1 row.
                    ax("ACC_Pay") = 0
                    ax("ACC_TotalTime") = 0

                    Try
                        xTable.Rows.Add(ax)
                    Catch ex As Exception

                    End Try

                    ax = xTable.NewRow
                    ax("PersonID") = dr("PersonID")
                    ax("WorkD") = dr2("work_Date")
                    ax("Group1") = dr2("TAM_GroupProduct1ID")
                    ax("Group2") = dr("Cmb2ID")
                    ' typeAcc 3 credits the worked group (Group1) with the same amounts as
                    ' positive values, with Group2 naming the home group they came from.
                    ax("typeAcc") = 3
                    ax("Work_TimeE") = dr2("Work_TimeE")
                    ax("Work_TimeS") = dr2("Work_TimeS")
                    ax("Work_TimeTotal") = dr2("Work_TimeTotal")
                    ax("RateMoney") = dr2("RateMoney")

                    ax("WorkH") = dr2("WorkH")
                    ax("WorkB") = dr2("WorkB")
                    ax("OT1H") = dr2("OT1H")
                    ax("OT1B") = dr2("OT1B")
                    ax("OT2H") = dr2("OT2H")
                    ax("OT2B") = dr2("OT2B")
                    ax("OT3H") = dr2("OT3H")
                    ax("OT3B") = dr2("OT3B")
                    ax("OT4H") = dr2("OT4H")
                    ax("OT4B") = dr2("OT4B")
                    ax("OT5H") = dr2("OT5H")
                    ax("OT5B") = dr2("OT5B")
                    ax("LeaveI") = dr2("LeaveI")
                    ax("LeaveD") = dr2("LeaveD")
                    ax("Absent") = dr2("Absent")
                    ax("Late") = dr2("Late")
                    ax("Beforce") = dr2("Beforce")
                    ax("S1") = dr2("S1")
                    ax("S2") = dr2("S2")
                    ax("S3") = dr2("S3")
                    ax("InCom1") = dr2("InCom1")
                    ax("InCom2") = dr2("InCom2")
                    ax("ACC_Pay") = 0
                    ax("ACC_TotalTime") = 0

                    Try
                        xTable.Rows.Add(ax)
                    Catch ex As Exception

                    End Try

                End If

            Next

            CountData(1) += 1
            ' DoEvents lets the form repaint and the progress bar move during the long loop.
            Application.DoEvents()
            ' The bar is updated on every 15th person only, and only while it is below its
            ' maximum. For example, 30 of 120 people gives Int(30/120*100) = 25. No division by
            ' zero can occur here, because with no people the loop body never runs.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And CountData(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(CountData(1) / CountData(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next


        '**************************save to SQL'
        Dim con1 As New SqlClient.SqlConnection(sqlcon)
        Dim CopySQL As SqlClient.SqlBulkCopy = Nothing
        Try
        con1.Open()
        ' Truncating first makes TmpCostACC hold only this run's rows. It is one shared table, so
        ' each run replaces the last run's result.
        Dim com1 As New SqlClient.SqlCommand("truncate table  TmpCostACC ", con1)
        com1.ExecuteNonQuery()

        CopySQL = New SqlClient.SqlBulkCopy(con1)

        ' Rows go to the server in batches of 1000, and SqlRowsCopied would fire every 10000 rows.
        CopySQL.BatchSize = 1000
        CopySQL.NotifyAfter = 10000

        CopySQL.DestinationTableName = "TmpCostACC"


        CopySQL.ColumnMappings.Add("PersonID", "PersonID")
        CopySQL.ColumnMappings.Add("WorkD", "WorkD")
        CopySQL.ColumnMappings.Add("Group1", "Group1")
        CopySQL.ColumnMappings.Add("Group2", "Group2")
        CopySQL.ColumnMappings.Add("typeAcc", "typeAcc")

        CopySQL.ColumnMappings.Add("Work_TimeE", "Work_TimeE")
        CopySQL.ColumnMappings.Add("Work_TimeS", "Work_TimeS")
        CopySQL.ColumnMappings.Add("Work_TimeTotal", "Work_TimeTotal")
        CopySQL.ColumnMappings.Add("RateMoney", "RateMoney")
        CopySQL.ColumnMappings.Add("WorkH", "WorkH")
        CopySQL.ColumnMappings.Add("WorkB", "WorkB")
        CopySQL.ColumnMappings.Add("OT1H", "OT1H")
        CopySQL.ColumnMappings.Add("OT1B", "OT1B")
        CopySQL.ColumnMappings.Add("OT2H", "OT2H")
        CopySQL.ColumnMappings.Add("OT2B", "OT2B")
        CopySQL.ColumnMappings.Add("OT3H", "OT3H")
        CopySQL.ColumnMappings.Add("OT3B", "OT3B")
        CopySQL.ColumnMappings.Add("OT4H", "OT4H")
        CopySQL.ColumnMappings.Add("OT4B", "OT4B")
        CopySQL.ColumnMappings.Add("OT5H", "OT5H")
        CopySQL.ColumnMappings.Add("OT5B", "OT5B")

        CopySQL.ColumnMappings.Add("LeaveI", "LeaveI")
        CopySQL.ColumnMappings.Add("LeaveD", "LeaveD")
        CopySQL.ColumnMappings.Add("Absent", "Absent")
        CopySQL.ColumnMappings.Add("Late", "Late")
        CopySQL.ColumnMappings.Add("Beforce", "Beforce")
        CopySQL.ColumnMappings.Add("S1", "S1")
        CopySQL.ColumnMappings.Add("S2", "S2")
        CopySQL.ColumnMappings.Add("S3", "S3")
        CopySQL.ColumnMappings.Add("InCom1", "InCom1")
        CopySQL.ColumnMappings.Add("InCom2", "InCom2")
        CopySQL.ColumnMappings.Add("ACC_Pay", "ACC_Pay")
        CopySQL.ColumnMappings.Add("ACC_TotalTime", "ACC_TotalTime")


        ' All rows built in memory are written in one WriteToServer call once the loops have
        ' finished, so nothing is saved until every person is processed.
        CopySQL.WriteToServer(xTable)
        Finally
            ' The Finally closes the bulk copy, if it was created, and the connection even when
            ' the truncate or the write fails. The error still goes to the caller.
            If CopySQL IsNot Nothing Then CopySQL.Close()
            con1.Close()
        End Try

        ' The progress panels are hidden only after a save with no error.
        xgp1.Visible = False
        xgp2.Visible = False


    End Sub


End Class
