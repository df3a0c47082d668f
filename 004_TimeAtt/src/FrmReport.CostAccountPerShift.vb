' Builds per-shift cost-allocation data for report forms and summarises job totals per group.
' TmpCostAcc_P reads the selected people, expands each person's shift records for the chosen date
' range into rows that link the person's own group with the group recorded for that shift, and
' then replaces the contents of TmpCostACC with those rows by bulk copy. sys_SummayCm5 adds up
' volume and amount for one month for each group, split by job name, and writes the six totals
' back onto each group's row. Both methods share the form's ds_Table, da_Table and sqlStr, and
' they reuse named tables in ds_Table from one call to the next.
Imports Microsoft.Office.Interop
Imports GotGotDll
Imports GotXtraCC
Imports System
Imports System.Linq
Imports Janus.Windows.GridEX
Imports System.Data
Imports System.Data.DataTable
Imports System.DirectoryServices
Imports Newtonsoft.Json
Imports CrystalDecisions.ReportSource

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills TmpCostACC for the people and date range chosen on the form. It queries once per
    ''' person and keeps every generated row in dtr until all people are done, so memory grows with
    ''' people times shifts. It ends by truncating and bulk-loading the table in a single
    ''' connection.
    ''' </summary>
    Sub TmpCostAcc_P()

        Dim Where_Emp As String
        Dim TN As String
        Dim TQ As String
        Dim TR As String
        Dim K_Cmb2 As String
        Dim D() As Integer
        Dim Ck() As Integer
        Dim C() As Long
        Dim idt As Long
        Dim R1 As System.Data.DataRow
        Dim R2 As System.Data.DataRow
        Dim Rn As System.Data.DataRow
        Dim dtr As DataTable

        ' CheckBox10 decides which base WHERE fragment is used: L_Wh_NoResig when it is checked,
        ' L_Wh otherwise.
        If CheckBox10.Checked = True Then
            TN = LoginTime.L_Wh_NoResig
        Else
            TN = LoginTime.L_Wh
        End If
        ReDim D(2)
        ReDim Ck(3)
        ReDim C(2)

        ' The result of _Wh() and empType() is appended directly after TN, so both have to return
        ' SQL that continues that WHERE clause.
        TQ = _Wh()
        TQ = TQ & empType()

        ' Tables("Navigation") returns Nothing before the first load, and Clear would then throw.
        ' The empty Catch lets GetDataset create the table on that first run.
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try


        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.Cmb2ID  " & LoginTime.sqlForm & TN & "  " & TQ
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        C(1) = 0
        C(2) = 0

        ' C(0) holds the number of people and C(1) the number processed so far. Both feed the
        ' progress bar below.
        C(0) = ds_Table.Tables("Navigation").Rows.Count
        XtraProgressBar1.BarValue = 0


        xgp1.Visible = True
        xgp2.Visible = True

        ' Only some of these columns are filled here, and the bulk copy sends only the mapped
        ' ones. The rate, money, leave and income columns stay empty in dtr.
        dtr = New System.Data.DataTable
        dtr.Columns.Add("PersonID", System.Type.GetType("System.Double"))
        dtr.Columns.Add("WorkD", System.Type.GetType("System.DateTime"))
        dtr.Columns.Add("Group1", System.Type.GetType("System.Double"))
        dtr.Columns.Add("Group2", System.Type.GetType("System.Double"))
        dtr.Columns.Add("typeAcc", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("Work_TimeE", System.Type.GetType("System.String"))
        dtr.Columns.Add("Work_TimeS", System.Type.GetType("System.String"))
        dtr.Columns.Add("Work_TimeTotal", System.Type.GetType("System.String"))
        dtr.Columns.Add("RateMoney", System.Type.GetType("System.Double"))
        dtr.Columns.Add("WorkH", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("WorkB", System.Type.GetType("System.Double"))
        dtr.Columns.Add("OT1H", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("OT1B", System.Type.GetType("System.Double"))
        dtr.Columns.Add("OT2H", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("OT2B", System.Type.GetType("System.Double"))
        dtr.Columns.Add("OT3H", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("OT3B", System.Type.GetType("System.Double"))
        dtr.Columns.Add("OT4H", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("OT4B", System.Type.GetType("System.Double"))
        dtr.Columns.Add("OT5H", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("OT5B", System.Type.GetType("System.Double"))
        dtr.Columns.Add("OT6H", System.Type.GetType("System.Int32"))
        dtr.Columns.Add("OT6B", System.Type.GetType("System.Double"))
        dtr.Columns.Add("LeaveI", System.Type.GetType("System.Double"))
        dtr.Columns.Add("LeaveD", System.Type.GetType("System.Double"))
        dtr.Columns.Add("Absent", System.Type.GetType("System.Double"))
        dtr.Columns.Add("Late", System.Type.GetType("System.Double"))
        dtr.Columns.Add("Beforce", System.Type.GetType("System.Double"))
        dtr.Columns.Add("S1", System.Type.GetType("System.Double"))
        dtr.Columns.Add("S2", System.Type.GetType("System.Double"))
        dtr.Columns.Add("S3", System.Type.GetType("System.Double"))
        dtr.Columns.Add("InCom1", System.Type.GetType("System.Double"))
        dtr.Columns.Add("InCom2", System.Type.GetType("System.Double"))
        dtr.Columns.Add("ACC_Pay", System.Type.GetType("System.Double"))
        dtr.Columns.Add("ACC_TotalTime", System.Type.GetType("System.Double"))

        For Each R1 In ds_Table.Tables("Navigation").Rows


            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try


            ' One query per person covers every shift between ccb1 and ccb2, ordered by day and
            ' then shift number. The inner join to TAM_TimeDay_tmp drops shifts that have no tmp
            ' row. CM2_User, the group recorded for the shift, comes from that table.
            sqlStr = "SELECT TAM_TimeDay.* , TAM_TimeDay_tmp.CM2_User , " & "CASE WHEN TypeOT='H' or TypeOT='HD'  THEN cast(1 as bit) " & "ELSE cast(0 as bit) " & "END AS Ck_TypeOT , " & "CASE WHEN TAP_Person_NotPayHoliday.Date_NotPayHoliday IS NULL " & "THEN CAST(0 AS bit) ELSE CAST(1 AS bit) END AS Ck_payHoliday   " & "FROM         TAM_TimeDay INNER JOIN " & "  TAM_TimeDay_tmp ON TAM_TimeDay.PersonID = TAM_TimeDay_tmp.PersonID AND " & "TAM_TimeDay.WorkDay = TAM_TimeDay_tmp.WorkDay AND       TAM_TimeDay.No_ofShift = TAM_TimeDay_tmp.No_ofShift LEFT OUTER JOIN " & " TAP_Person_NotPayHoliday ON TAM_TimeDay.PersonID = TAP_Person_NotPayHoliday.PersonID AND   TAM_TimeDay.WorkDay = TAP_Person_NotPayHoliday.Date_NotPayHoliday  " & "Where  TAM_TimeDay.PersonID=" & R1("personid") & "  and TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "'   " & "order by  TAM_TimeDay.WorkDay ,TAM_TimeDay.No_ofShift"

            da_Table.GetDataset(ds_Table, sqlStr, "N1", False)

            ' Each shift always produces a typeAcc 1 row. It produces two more rows only when the
            ' shift's group differs from the person's own group.
            For Each R2 In ds_Table.Tables("N1").Rows

                Rn = dtr.NewRow
                Rn("PersonID") = R1("PersonID")
                Rn("WorkD") = R2("WorkDay")
                Rn("Group1") = R1("Cmb2ID")
                Rn("Group2") = R1("Cmb2ID")
                ' typeAcc 1 puts the person's own group on both sides.
                Rn("typeAcc") = 1
                Rn("Work_TimeE") = Trim(R2("No_ofShift") & "")
                Rn("Work_TimeS") = Trim(R2("ShiftCode") & "")
                ' C_DayInc_D is divided by 60 and then formatted with CkDigi. For example, 480
                ' becomes 8 shown with CkDigi's digits. An empty value gives Val("") = 0.
                Try
                    Rn("Work_TimeTotal") = Format(Val(R2("C_DayInc_D") & "") / 60, CkDigi)
                Catch ex As Exception
                    Rn("Work_TimeTotal") = "0"
                End Try

                Rn("OT1H") = OtHourValue(R2("OTH1"))
                Rn("OT2H") = OtHourValue(R2("OTH2"))
                Rn("OT3H") = OtHourValue(R2("OTH3"))
                Rn("OT4H") = OtHourValue(R2("OTH4"))
                Rn("OT5H") = OtHourValue(R2("OTH5"))
                Rn("OT6H") = OtHourValue(R2("OTH6"))

                ' A row that fails to add is dropped silently, and the loop carries on.
                Try
                    dtr.Rows.Add(Rn)
                Catch ex As Exception
                End Try

                ' A null CM2_User becomes 0 through Val, so a person whose group is non-zero also
                ' gets the two cross rows, with group 0 as the other side.
                If R1("Cmb2ID") <> Val(R2("CM2_User") & "") Then

                    ' typeAcc 2 pairs the person's own group (Group1) with the shift's group
                    ' (Group2). The other fields repeat the typeAcc 1 row.
                    Rn = dtr.NewRow
                    Rn("PersonID") = R1("PersonID")
                    Rn("WorkD") = R2("WorkDay")
                    Rn("Group1") = R1("Cmb2ID")
                    Rn("Group2") = Val(R2("CM2_User") & "")
                    Rn("typeAcc") = 2
                    Rn("Work_TimeE") = Trim(R2("No_ofShift") & "")
                    Rn("Work_TimeS") = Trim(R2("ShiftCode") & "")
                    Try
                        Rn("Work_TimeTotal") = Format(Val(R2("C_DayInc_D") & "") / 60, CkDigi)
                    Catch ex As Exception
                        Rn("Work_TimeTotal") = "0"
                    End Try

                    Rn("OT1H") = OtHourValue(R2("OTH1"))
                    Rn("OT2H") = OtHourValue(R2("OTH2"))
                    Rn("OT3H") = OtHourValue(R2("OTH3"))
                    Rn("OT4H") = OtHourValue(R2("OTH4"))
                    Rn("OT5H") = OtHourValue(R2("OTH5"))
                    Rn("OT6H") = OtHourValue(R2("OTH6"))

                    Try
                        dtr.Rows.Add(Rn)
                    Catch ex As Exception
                    End Try


                    ' typeAcc 3 mirrors typeAcc 2 with the two groups swapped. Val ignores the
                    ' trailing space, so Group1 gets the same number as Group2 in the typeAcc 2
                    ' row.
                    Rn = dtr.NewRow
                    Rn("PersonID") = R1("PersonID")
                    Rn("WorkD") = R2("WorkDay")
                    Rn("Group1") = Val(R2("CM2_User") & " ")
                    Rn("Group2") = R1("Cmb2ID")
                    Rn("typeAcc") = 3
                    Rn("Work_TimeE") = Trim(R2("No_ofShift") & "")
                    Rn("Work_TimeS") = Trim(R2("ShiftCode") & "")
                    Try
                        Rn("Work_TimeTotal") = Format(Val(R2("C_DayInc_D") & "") / 60, CkDigi)
                    Catch ex As Exception
                        Rn("Work_TimeTotal") = "0"
                    End Try

                    Rn("OT1H") = OtHourValue(R2("OTH1"))
                    Rn("OT2H") = OtHourValue(R2("OTH2"))
                    Rn("OT3H") = OtHourValue(R2("OTH3"))
                    Rn("OT4H") = OtHourValue(R2("OTH4"))
                    Rn("OT5H") = OtHourValue(R2("OTH5"))
                    Rn("OT6H") = OtHourValue(R2("OTH6"))

                    Try
                        dtr.Rows.Add(Rn)
                    Catch ex As Exception
                    End Try
                End If

            Next


            ' The bar is updated only on every 15th person. With C(0) = 300, person 150 sets
            ' BarValue to Int(150 / 300 * 100) = 50.
            C(1) = C(1) + 1
            ' DoEvents keeps the form repainting during the long per-person loop.
            Application.DoEvents()
            If XtraProgressBar1.BarValue < (XtraProgressBar1.BarMax) And C(1) Mod 15 = 0 Then
                XtraProgressBar1.BarValue = Int(C(1) / C(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)

            End If

        Next

        Dim dbc As New SqlClient.SqlConnection(sqlcon)
        Dim xdata As SqlClient.SqlCommand = Nothing
        Dim cp As SqlClient.SqlBulkCopy = Nothing

        ' TmpCostACC is truncated before each load, so it holds only the rows from the latest run.
        ' The truncate and the bulk copy share one open connection.
        Try
        dbc.Open()
        xdata = New SqlClient.SqlCommand("truncate table  TmpCostACC ", dbc)
        xdata.ExecuteNonQuery()


        ' Rows are sent in batches of 1000.
        cp = New SqlClient.SqlBulkCopy(dbc)
        cp.BatchSize = 1000
        cp.NotifyAfter = 10000
        cp.DestinationTableName = "TmpCostACC"


        ' Only these fourteen columns are copied. The OT columns carry whatever OtHourValue
        ' returned.
        cp.ColumnMappings.Add("PersonID", "PersonID")
        cp.ColumnMappings.Add("WorkD", "WorkD")
        cp.ColumnMappings.Add("Group1", "Group1")
        cp.ColumnMappings.Add("Group2", "Group2")
        cp.ColumnMappings.Add("typeAcc", "typeAcc")
        cp.ColumnMappings.Add("Work_TimeE", "Work_TimeE")
        cp.ColumnMappings.Add("Work_TimeS", "Work_TimeS")
        cp.ColumnMappings.Add("OT1H", "OT1H")
        cp.ColumnMappings.Add("OT2H", "OT2H")
        cp.ColumnMappings.Add("OT3H", "OT3H")
        cp.ColumnMappings.Add("OT4H", "OT4H")
        cp.ColumnMappings.Add("OT5H", "OT5H")
        cp.ColumnMappings.Add("OT6H", "OT6H")
        cp.ColumnMappings.Add("Work_TimeTotal", "Work_TimeTotal")

        cp.WriteToServer(dtr)
        Finally
            ' The Finally block closes the bulk copy, the command and the connection whether or
            ' not the copy succeeded.
            If cp IsNot Nothing Then cp.Close()
            If xdata IsNot Nothing Then xdata.Dispose()
            dbc.Close()
        End Try


        xgp1.Visible = False
        xgp2.Visible = False
    End Sub


    ''' <summary>
    ''' For each group in PNM_Cmb5, sums Volume and SumTotal from TAP_Cal_Sys for the chosen month,
    ''' split into Normal, On peak and Off peak jobs. It stores the six figures in sysR1 to sysR6 on
    ''' that group's row.
    ''' </summary>
    Sub sys_SummayCm5()
        Dim R1 As System.Data.DataRow
        Dim R2 As System.Data.DataRow
        Dim W As String
        Dim D As Double

        ' A year above 2500 has 543 subtracted from it. For example, 2566 becomes 2023, and 2024
        ' stays as it is.
        D = ccI1.Value.Year
        If D > 2500 Then D = D - 543


        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception
        End Try

        ' Distinct groups are read through the shared FROM clause and the L_Wh filter, ordered by
        ' Thai name. Each group then gets one aggregate query and one update.
        sqlStr = " " & "SELECT DISTINCT  PNM_Cmb5.cmb5ID,PNM_Cmb5.Cmb5NameT,PNM_Cmb5.Cmb5NameE   " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5NameT"
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        W = ""
        ' The period filter is added only when cbI1 has text. Single quotes in that text are
        ' doubled, so it stays inside the SQL literal.
        If cbI1.Text <> "" Then W = " AND (TAP_Cal_Sys.PeriodJob = '" & Replace(cbI1.Text, "'", "''") & "') "
        Dim R(10) As Double


        For Each R1 In ds_Table.Tables("CM5").Rows

            ' The totals are reset for each group, so a job type with no rows writes 0 rather than
            ' the previous group's value.
            R(1) = 0 : R(2) = 0 : R(3) = 0 : R(4) = 0 : R(5) = 0 : R(6) = 0

            Try
                ds_Table.Tables("LoadData").Clear()
            Catch ex As Exception
            End Try

            ' Rows are grouped by job name, which gives at most one row per name for this group,
            ' year and month, with V as summed volume and B as summed amount.
            sqlStr = " " & "SELECT SUM(TAP_Cal_Sys.Volume) AS V, SUM(TAP_Cal_Sys.SumTotal) AS B, TAM_NameJob_Sys.Name_Job     FROM         TAP_Cal_Sys LEFT OUTER JOIN " _
                    & " TAM_NameJob_Sys ON TAP_Cal_Sys.Id_Job = TAM_NameJob_Sys.Id_Job  WHERE  TAP_Cal_Sys.YearJob = '" & D & "' AND TAP_Cal_Sys.MonthJob = '" & MccMonthI1.Value & "'  " _
                    & W _
                    & "   AND (TAM_NameJob_Sys.cmb5ID = " & R1("cmb5ID") & ") " _
                    & " GROUP  BY TAM_NameJob_Sys.Name_Job   "

            da_Table.GetDataset(ds_Table, sqlStr, "LoadData", False)


            ' Only the three exact names Normal, On peak and Off peak are used, with R(1)/R(2),
            ' R(3)/R(4) and R(5)/R(6) as their volume and amount pairs. Any other job name is
            ' ignored.
            For Each R2 In ds_Table.Tables("LoadData").Rows

                If R2("Name_Job") & "" = "Normal" Then
                    R(1) = Val(R2("V") & "")
                    R(2) = Val(R2("B") & "")
                End If
                If R2("Name_Job") & "" = "On peak" Then
                    R(3) = Val(R2("V") & "")
                    R(4) = Val(R2("B") & "")
                End If

                If R2("Name_Job") & "" = "Off peak" Then
                    R(5) = Val(R2("V") & "")
                    R(6) = Val(R2("B") & "")
                End If

            Next

            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                cmdsqlStr = " Update PNM_Cmb5 set sysR1=? , sysR2=? ,  sysR3=? ,  sysR4=? ,  sysR5=? ,  sysR6=? Where Cmb5ID= " & R1("Cmb5ID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The "?" placeholders are positional, so these six values must be added in the
                ' order sysR1 to sysR6.
                cExecute.sqlParameter_Value("@P1", "F", R(1))
                cExecute.sqlParameter_Value("@P2", "F", R(2))
                cExecute.sqlParameter_Value("@P3", "F", R(3))
                cExecute.sqlParameter_Value("@P4", "F", R(4))
                cExecute.sqlParameter_Value("@P5", "F", R(5))
                cExecute.sqlParameter_Value("@P6", "F", R(6))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' Each group is updated in its own transaction. A failure rolls back only that
                ' group, the error is shown, and the loop moves on to the next one.
                cExecute.Rollback()
                MsgBox(ex.Message)
            End Try
            ' The connExecute is created and closed once per group, so each group's update uses
            ' its own connection.
            cExecute.Close()
        Next

    End Sub

End Class
