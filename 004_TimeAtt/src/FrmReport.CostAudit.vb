' Builds a day-by-day attendance and overtime table for a filtered set of employees and replaces
' the contents of the database table TmpCostACC with it. TmpCostAudit6 first loads the matching
' people into the form's shared dataset table "Navigation". For each person it then loads their
' day/shift records between the two date pickers into "N1", and turns each record into up to three
' in-memory rows, with OtHourValue normalising the overtime cells. Only after every person is
' processed is the server table truncated and refilled by bulk copy. The routine relies on the
' form-level ds_Table, da_Table, sqlStr and sqlcon, and overwrites the "Navigation" and "N1"
' tables on every run.
Imports System.Data.SqlClient
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs synchronously on the UI thread; Application.DoEvents in the person loop keeps the form
    ''' repainting and the progress bar moving while the queries run.
    ''' </summary>
    Sub TmpCostAudit6()

        ' The checkbox picks which login-defined FROM/WHERE fragment is spliced into the person
        ' query; when it is ticked, the NoResig variant is used.
        Dim blnNoHave As Boolean = CheckBox10.Checked
        Dim TypeEmployee As String
        If blnNoHave Then
            TypeEmployee = M_Declared.LoginTime.L_Wh_NoResig
        Else
            TypeEmployee = M_Declared.LoginTime.L_Wh
        End If


        Dim TimeOTCount(2) As Integer
        Dim Count_grp(3) As Integer
        ' SumGrp(0) holds the number of people to process and SumGrp(1) counts the people done so
        ' far; SumGrp(2) is zeroed but not read afterwards.
        Dim SumGrp(2) As Long
        Dim sql_where As String = _Wh()

        sql_where += empType()
        Try
            ' On a first run the dataset may not hold this table yet, so the lookup yields Nothing
            ' and Clear throws; the empty Catch lets the query fill a fresh table.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        'count row 
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.Cmb2ID  " _
                        + M_Declared.LoginTime.sqlForm _
                        + TypeEmployee _
                        + "  " _
                         + sql_where
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        SumGrp(1) = 0
        SumGrp(2) = 0
        ' The total taken here is the divisor for the progress percentage below.
        SumGrp(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        ' The in-memory staging table declares more columns than are later mapped for the bulk
        ' copy; the unmapped columns, such as RateMoney, WorkB and the OTnB amounts, stay empty
        ' and are never sent.
        Dim TmpCostACC As New DataTable
        TmpCostACC.Columns.Add("PersonID", GetType(Double))
        TmpCostACC.Columns.Add("WorkD", GetType(Date))
        TmpCostACC.Columns.Add("Group1", GetType(Double))
        TmpCostACC.Columns.Add("Group2", GetType(Double))
        TmpCostACC.Columns.Add("typeAcc", GetType(Integer))
        TmpCostACC.Columns.Add("Work_TimeE", GetType(String))
        TmpCostACC.Columns.Add("Work_TimeS", GetType(String))
        TmpCostACC.Columns.Add("Work_TimeTotal", GetType(String))
        TmpCostACC.Columns.Add("RateMoney", GetType(Double))
        TmpCostACC.Columns.Add("WorkH", GetType(Integer))
        TmpCostACC.Columns.Add("WorkB", GetType(Double))
        TmpCostACC.Columns.Add("OT1H", GetType(Integer))
        TmpCostACC.Columns.Add("OT1B", GetType(Double))
        TmpCostACC.Columns.Add("OT2H", GetType(Integer))
        TmpCostACC.Columns.Add("OT2B", GetType(Double))
        TmpCostACC.Columns.Add("OT3H", GetType(Integer))
        TmpCostACC.Columns.Add("OT3B", GetType(Double))
        TmpCostACC.Columns.Add("OT4H", GetType(Integer))
        TmpCostACC.Columns.Add("OT4B", GetType(Double))
        TmpCostACC.Columns.Add("OT5H", GetType(Integer))
        TmpCostACC.Columns.Add("OT5B", GetType(Double))
        TmpCostACC.Columns.Add("OT6H", GetType(Integer))
        TmpCostACC.Columns.Add("OT6B", GetType(Double))
        TmpCostACC.Columns.Add("LeaveI", GetType(Double))
        TmpCostACC.Columns.Add("LeaveD", GetType(Double))
        TmpCostACC.Columns.Add("Absent", GetType(Double))
        TmpCostACC.Columns.Add("Late", GetType(Double))
        TmpCostACC.Columns.Add("Beforce", GetType(Double))
        TmpCostACC.Columns.Add("S1", GetType(Double))
        TmpCostACC.Columns.Add("S2", GetType(Double))
        TmpCostACC.Columns.Add("S3", GetType(Double))
        TmpCostACC.Columns.Add("InCom1", GetType(Double))
        TmpCostACC.Columns.Add("InCom2", GetType(Double))
        TmpCostACC.Columns.Add("ACC_Pay", GetType(Double))
        TmpCostACC.Columns.Add("ACC_TotalTime", GetType(Double))
        TmpCostACC.Columns.Add("ShiftCode", GetType(String))
        TmpCostACC.Columns.Add("OrderNo", GetType(String))

        ' Each person costs one database round trip, so run time grows with the number of people
        ' in the filter.
        For Each ZRow As DataRow In ds_Table.Tables("Navigation").Rows
            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception
            End Try
            ' The query joins each TAM_TimeDay record to its TAM_TimeDay_tmp partner on person,
            ' day and shift number, which supplies CM2_User, the group the shift was worked under.
            ' It is ordered by day and then shift, so staging rows come out in that order.
            sqlStr = "SELECT TAM_TimeDay.* , TAM_TimeDay_tmp.CM2_User , " _
            + "CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) ELSE cast(0 as bit) END AS Ck_TypeOT ," _
            + " CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday " _
            + "  FROM         TAM_TimeDay INNER JOIN   TAM_TimeDay_tmp ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " _
            + "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND       TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift " _
            + "LEFT OUTER JOIN  TAP_Person_NotPayHoliday ON TAM_TimeDay.PersonID = TAP_Person_NotPayHoliday.PersonID AND   TAM_TimeDay.WorkDay = TAP_Person_NotPayHoliday.Date_NotPayHoliday " _
            + " Where  TAM_TimeDay.PersonID=" & ZRow("personid") _
            & "  and TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value) _
            & "' and '" & M_Num.ConvertDate(ccb2.Value) & "'  " _
            & " order by  TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"
            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)
            ' Each day/shift record always gives a typeAcc 1 row, and it gives typeAcc 2 and 3
            ' rows as well when the shift was worked outside the person's home group.
            For Each ZRow1 As DataRow In ds_Table.Tables("N1").Rows

                Dim newRow9 As DataRow = TmpCostACC.NewRow()
                newRow9.Item("PersonID") = ZRow("PersonID")
                newRow9.Item("WorkD") = ZRow1("WorkDay")
                newRow9.Item("Group1") = ZRow("Cmb2ID")
                newRow9.Item("Group2") = ZRow("Cmb2ID")
                ' typeAcc 1 is the person's own group on both sides (Group1 = Group2 = Cmb2ID).
                newRow9.Item("typeAcc") = 1

                newRow9.Item("OrderNo") = Trim(ZRow1("No_ofShift") & "")
                newRow9.Item("ShiftCode") = Trim(ZRow1("ShiftCode") & "")
                Try
                    newRow9.Item("Work_TimeS") = Format(ZRow1("TimeIn"), "HH:mm")
                Catch ex1 As Exception
                    newRow9.Item("Work_TimeS") = ""
                End Try

                Try
                    newRow9.Item("Work_TimeE") = Format(ZRow1("TimeOut"), "HH:mm")
                Catch ex1 As Exception
                    newRow9.Item("Work_TimeE") = ""
                End Try

                Try
                    ' C_DayInc_D is read as minutes and converted to hours, then formatted with
                    ' the CkDigi pattern. For example, 480 becomes 8. An empty value gives Val 0,
                    ' so the result is a formatted zero rather than the "0" fallback.
                    newRow9.Item("Work_TimeTotal") = Format(Val(ZRow1("C_DayInc_D") & "") / 60, CkDigi)
                Catch ex1 As Exception
                    newRow9.Item("Work_TimeTotal") = "0"
                End Try


                ' Blank OT cells become DBNull rather than an empty string, so the Integer columns
                ' receive a null instead of a failed conversion.
                newRow9.Item("OT1H") = OtHourValue(ZRow1("OTH1"))
                newRow9.Item("OT2H") = OtHourValue(ZRow1("OTH2"))
                newRow9.Item("OT3H") = OtHourValue(ZRow1("OTH3"))
                newRow9.Item("OT4H") = OtHourValue(ZRow1("OTH4"))
                newRow9.Item("OT5H") = OtHourValue(ZRow1("OTH5"))
                newRow9.Item("OT6H") = OtHourValue(ZRow1("OTH6"))


                ' A row that the DataTable rejects is dropped silently, so it will not appear in
                ' TmpCostACC.
                Try
                    TmpCostACC.Rows.Add(newRow9)
                Catch ex1 As Exception

                End Try

                ' This compares the home group with the group the shift was worked under. If
                ' CM2_User is blank, Val gives 0, so a person with Cmb2ID 5 still gets the extra
                ' pair of rows, with 0 as the other group.
                If ZRow("Cmb2ID") <> Val(ZRow1("CM2_User") & "") Then
                    newRow9 = TmpCostACC.NewRow()
                    newRow9.Item("PersonID") = ZRow("PersonID")
                    newRow9.Item("WorkD") = ZRow1("WorkDay")
                    newRow9.Item("Group1") = ZRow("Cmb2ID")
                    newRow9.Item("Group2") = Val(ZRow1("CM2_User") & "")
                    ' typeAcc 2 records the shift from the home side: Group1 is the home group and
                    ' Group2 is the group worked for.
                    newRow9.Item("typeAcc") = 2
                    newRow9.Item("OrderNo") = Trim(ZRow1("No_ofShift") & "")
                    newRow9.Item("ShiftCode") = Trim(ZRow1("ShiftCode") & "")
                    Try
                        newRow9.Item("Work_TimeS") = Format(ZRow1("TimeIn"), "HH:mm")
                    Catch ex1 As Exception
                        newRow9.Item("Work_TimeS") = ""
                    End Try

                    Try
                        newRow9.Item("Work_TimeE") = Format(ZRow1("TimeOut"), "HH:mm")
                    Catch ex1 As Exception
                        newRow9.Item("Work_TimeE") = ""
                    End Try

                    Try
                        newRow9.Item("Work_TimeTotal") = Format(Val(ZRow1("C_DayInc_D") & "") / 60, CkDigi)
                    Catch ex1 As Exception
                        newRow9.Item("Work_TimeTotal") = "0"
                    End Try


                    newRow9.Item("OT1H") = OtHourValue(ZRow1("OTH1"))
                    newRow9.Item("OT2H") = OtHourValue(ZRow1("OTH2"))
                    newRow9.Item("OT3H") = OtHourValue(ZRow1("OTH3"))
                    newRow9.Item("OT4H") = OtHourValue(ZRow1("OTH4"))
                    newRow9.Item("OT5H") = OtHourValue(ZRow1("OTH5"))
                    newRow9.Item("OT6H") = OtHourValue(ZRow1("OTH6"))
                    Try
                        TmpCostACC.Rows.Add(newRow9)
                    Catch ex1 As Exception

                    End Try

                    newRow9 = TmpCostACC.NewRow()
                    newRow9.Item("PersonID") = ZRow("PersonID")
                    newRow9.Item("WorkD") = ZRow1("WorkDay")
                    newRow9.Item("Group1") = Val(ZRow1("CM2_User") & " ")
                    newRow9.Item("Group2") = ZRow("Cmb2ID")
                    ' typeAcc 3 is the mirror entry, with Group1 the worked-for group and Group2
                    ' the home group. The trailing space in the concatenation above does not
                    ' change the Val result.
                    newRow9.Item("typeAcc") = 3
                    newRow9.Item("OrderNo") = Trim(ZRow1("No_ofShift") & "")
                    newRow9.Item("ShiftCode") = Trim(ZRow1("ShiftCode") & "")
                    Try
                        newRow9.Item("Work_TimeS") = Format(ZRow1("TimeIn"), "HH:mm")
                    Catch ex1 As Exception
                        newRow9.Item("Work_TimeS") = ""
                    End Try

                    Try
                        newRow9.Item("Work_TimeE") = Format(ZRow1("TimeOut"), "HH:mm")
                    Catch ex1 As Exception
                        newRow9.Item("Work_TimeE") = ""
                    End Try

                    Try
                        newRow9.Item("Work_TimeTotal") = Format(Val(ZRow1("C_DayInc_D") & "") / 60, CkDigi)
                    Catch ex1 As Exception
                        newRow9.Item("Work_TimeTotal") = "0"
                    End Try


                    newRow9.Item("OT1H") = OtHourValue(ZRow1("OTH1"))
                    newRow9.Item("OT2H") = OtHourValue(ZRow1("OTH2"))
                    newRow9.Item("OT3H") = OtHourValue(ZRow1("OTH3"))
                    newRow9.Item("OT4H") = OtHourValue(ZRow1("OTH4"))
                    newRow9.Item("OT5H") = OtHourValue(ZRow1("OTH5"))
                    newRow9.Item("OT6H") = OtHourValue(ZRow1("OTH6"))
                    Try
                        TmpCostACC.Rows.Add(newRow9)
                    Catch ex1 As Exception

                    End Try

                End If

            Next



            ' The counter advances once per person, not per row, so progress reflects people
            ' processed.
            SumGrp(1) += 1
            Application.DoEvents()
            ' The bar is refreshed only every 15th person and only while below BarMax. For
            ' example, person 30 of 120 sets BarValue to Int(30 / 120 * 100) = 25. Because
            ' SumGrp(1) is at least 15 by then, the divisor is never zero.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax And (SumGrp(1) Mod 15) = 0 Then
                XtraProgressBar1.BarValue = Int(SumGrp(1) / SumGrp(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If

        Next

        xgp1.Visible = False
        xgp2.Visible = False


        ' The truncate and the bulk copy share this connection. Because the truncate runs after
        ' the staging table is fully built, a failure during the per-person loop leaves the
        ' previous server contents in place.
        Using TmpConn9 As New SqlConnection(sqlcon)
        TmpConn9.Open()
        ' Every run empties the server table, so only the latest run's rows remain, even when no
        ' person matched.
        Dim strDeleteTmp As New SqlCommand("truncate table  TmpCostACC ", TmpConn9)
        strDeleteTmp.ExecuteNonQuery()

        Using bulkTmpCostACC As New SqlBulkCopy(TmpConn9)

        ' Rows are committed to the server in batches of 1000. NotifyAfter only matters to a
        ' SqlRowsCopied handler, and none is attached here.
        bulkTmpCostACC.BatchSize = 1000
        bulkTmpCostACC.NotifyAfter = 10000
        bulkTmpCostACC.DestinationTableName = "TmpCostACC"
        ' Columns are mapped by name. Only the identifiers, group pair, typeAcc, shift text,
        ' times, total hours and OT hour columns are copied, so the destination's other columns
        ' take their own defaults.
        bulkTmpCostACC.ColumnMappings.Add("PersonID", "PersonID")
        bulkTmpCostACC.ColumnMappings.Add("WorkD", "WorkD")
        bulkTmpCostACC.ColumnMappings.Add("Group1", "Group1")
        bulkTmpCostACC.ColumnMappings.Add("Group2", "Group2")
        bulkTmpCostACC.ColumnMappings.Add("typeAcc", "typeAcc")
        bulkTmpCostACC.ColumnMappings.Add("Work_TimeE", "Work_TimeE")
        bulkTmpCostACC.ColumnMappings.Add("Work_TimeS", "Work_TimeS")
        bulkTmpCostACC.ColumnMappings.Add("OT1H", "OT1H")
        bulkTmpCostACC.ColumnMappings.Add("OT2H", "OT2H")
        bulkTmpCostACC.ColumnMappings.Add("OT3H", "OT3H")
        bulkTmpCostACC.ColumnMappings.Add("OT4H", "OT4H")
        bulkTmpCostACC.ColumnMappings.Add("OT5H", "OT5H")
        bulkTmpCostACC.ColumnMappings.Add("OT6H", "OT6H")
        bulkTmpCostACC.ColumnMappings.Add("OrderNo", "OrderNo")
        bulkTmpCostACC.ColumnMappings.Add("ShiftCode", "ShiftCode")
        bulkTmpCostACC.ColumnMappings.Add("Work_TimeTotal", "Work_TimeTotal")

        bulkTmpCostACC.WriteToServer(TmpCostACC)
        bulkTmpCostACC.Close()
        End Using
        TmpConn9.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Turns a cell into trimmed text by concatenating it with an empty string, so DBNull and
    ''' Nothing both become "". An empty result returns DBNull.Value; otherwise the trimmed text is
    ''' returned for the DataRow to convert to the column type.
    ''' </summary>
    Private Function OtHourValue(ByVal v As Object) As Object
        Dim s As String = Trim(v & "")
        If s = "" Then Return DBNull.Value
        Return s
    End Function


End Class
