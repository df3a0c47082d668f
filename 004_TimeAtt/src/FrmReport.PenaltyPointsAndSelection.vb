' Builds a per-person point report in the table TAP_tmppointReport and prepares the selection
' grids of the report form. Cal_pointH selects persons with a filter supplied by the caller and
' clears this computer's earlier report rows. For each person it then runs aggregate queries on
' TAM_TimeDay over the ccb1 to ccb2 date range and stores the results in columns L1 to L10. Most
' columns are divided by a figure chosen from the person's salary type, and a weighted total goes
' into Tpoint. All rows are collected in memory and written in one bulk copy at the end. NewTable
' sets up the in-memory selection table in ds_ and binds three grids to tables in ds_.
Imports Janus.Windows.CalendarCombo
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs entirely on the UI thread and can take a long time, one round of queries per person. An
    ''' exception from the delete or from the bulk copy reaches the caller, and in that case the
    ''' progress panels are not hidden again.
    ''' </summary>
    Sub Cal_pointH(ByVal WHCall As String)
        Dim dsH As New DataSet
        Dim dr1 As DataRow
        Dim CountBreak As String
        Dim Tempdr As DataRow
        Dim Da_P As New Mydata(adoConn, "", "")
        Dim Dt_ As DataTable
        Dim TypeH As Integer
        Dim ckSS As Boolean
        Dim C1 As String
        Dim EndDateReport As Date
        Dim BeginDateReport As Date
        Dim ck As Boolean
        Dim strHh As Integer
        ' Row2(0) holds the number of persons and Row2(1) counts those already processed; together
        ' they drive the progress bar.
        Dim Row2(2) As Long

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
        XtraProgressBar1.BarValue = 0
        ' Only the date part of each calendar value is used, and both ends go into SQL BETWEEN
        ' clauses, so the first and last day are both included.
        EndDateReport = ccb2.Value.Date
        BeginDateReport = ccb1.Value.Date
        Try
            dsH.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' Inner joins to every lookup table leave out any person whose Cmb, initial or position id
        ' has no match. WHCall is appended verbatim after LoginTime.L_Wh_NoResig, so it must be
        ' SQL text that fits at that point.
        sqlStr = " SELECT   PNT_Person.Personid  , PNT_Person.TypeProcessSalary    FROM " & _
                    "   PNT_Person AS PNT_Person INNER JOIN" & _
                    "  PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN" & _
                    "  PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN" & _
                    "  PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN" & _
                    "  PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN" & _
                    "  PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN" & _
                    "   PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN" & _
                    "    PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & _
                    " INNER JOIN  PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID" & _
                    "  " & LoginTime.L_Wh_NoResig & " " & _
                    WHCall

        ' Each person row read later supplies PersonID for the per-person queries and
        ' TypeProcessSalary for choosing the divisor.
        Da_P.GetDataset(dsH, sqlStr, "Person", False)

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Only rows tagged with this Com_name are removed, so reports built on other computers
            ' stay in the table. If the delete fails it is rolled back and the error is passed
            ' to the caller, so no report is built or inserted.
            cmdsqlStr = " Delete From TAP_tmppointReport Where  Com ='" & Com_name & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try

        ' In-memory copy of the report row layout; the column names match the mappings of the bulk
        ' copy below. The L columns are strings because they end up holding formatted text or "".
        Dt_ = New DataTable

        Dt_.Columns.Add("PersonID", GetType(Decimal))
        Dt_.Columns.Add("Com", GetType(String))
        Dt_.Columns.Add("L1", GetType(String))
        Dt_.Columns.Add("L2", GetType(String))
        Dt_.Columns.Add("L3", GetType(String))
        Dt_.Columns.Add("L4", GetType(String))
        Dt_.Columns.Add("L5", GetType(String))
        Dt_.Columns.Add("L6", GetType(String))
        Dt_.Columns.Add("L7", GetType(String))
        Dt_.Columns.Add("L8", GetType(String))
        Dt_.Columns.Add("L9", GetType(String))
        Dt_.Columns.Add("L10", GetType(String))
        Dt_.Columns.Add("Tpoint", GetType(String))
        ' The key is PersonID plus Com. A person returned twice by the person query would raise a
        ' constraint error on the second Rows.Add, which is swallowed, so only the first row for
        ' that person is kept.
        With Dt_
            Dim pk(1) As DataColumn
            pk(0) = Dt_.Columns("Personid")
            pk(1) = Dt_.Columns("Com")
            .PrimaryKey = pk
        End With

        Row2(1) = 0
        Row2(0) = dsH.Tables("Person").Rows.Count
        Refresh()

        For Each Tempdr In dsH.Tables("Person").Rows
            ' Salary type "M" selects LoginTime.HP_M as the divisor, and any other value selects
            ' LoginTime.HP_D.
            If Tempdr("TypeProcessSalary") = "M" Then
                TypeH = LoginTime.HP_M
            Else
                TypeH = LoginTime.HP_D
            End If
            dr1 = Dt_.NewRow
            dr1("Personid") = Tempdr("Personid")
            dr1("Com") = Com_name
            Try
                ' Every query loads into the same "ckLeave" table. Clearing it first makes Rows(0)
                ' hold this query's result and not a row left from the previous one. On the first
                ' pass the table does not exist yet, and the resulting error is swallowed.
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            '__________________________________________________________________________________ ลากิจไม่รับค่าจ้าง----------------
            sqlStr = "SELECT   Sum (LeaveI2 +  LeaveD2 ) as   C1   From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & _
                              " and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')  "
            ' A SUM query returns one row even when nothing matches, but C1 is then NULL.
            ' Appending "" turns that NULL into an empty string, which Val reads as 0, so the
            ' column stays unset.
            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L1") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else
                End If
            Else
            End If
            '__________วันลาพักผ่อน+ลาป่วย __________
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' L2 takes the sum of LeaveI3+LeaveD3, and L7 the sum of leave types 5 and 6. L7 is
            ' divided and shown, but it is not part of Tpoint.
            sqlStr = "SELECT   Sum (LeaveI3 +  LeaveD3 ) as   C1 , Sum (LeaveI5 +  LeaveD5 +LeaveI6 +  LeaveD6   ) as   C2      From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & _
                              " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')  "

            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L2") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else
                End If
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C2") & "") > 0
                If ckSS Then
                    dr1("L7") = Val(dsH.Tables("ckLeave").Rows(0)("C2") & "")
                Else
                End If

            Else
            End If
            '____________________ขาดงาน ประกาศ__________ประกาศ-----------------
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' L8 takes the sum of LeaveI1+LeaveD1. Like L7 it is displayed but left out of the
            ' Tpoint total.
            sqlStr = "SELECT   Sum (LeaveI1 +  LeaveD1 ) as   C1   From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & _
                              " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')  "
            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L8") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else
                End If
            Else
            End If

            '__________เข้าสาย __________
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            C1 = " and (C_Late=1 )  and  (TAM_TimeDay.WorkDay between '" & _
            ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "') "

            ' Because rows are limited to C_Late=1, sum(C_Late) equals the number of late days,
            ' and that count goes to L3. L3 is never divided by TypeH; it is weighted by 1/4 in
            ' Tpoint.
            sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & C1

            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L3") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else

                End If
            Else
            End If
            '__________ลาป่วยมี รพ incom__________
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Same sum as L1 but only over rows with Doc_Sick = 1. L9 is subtracted in Tpoint, so
            ' these days are taken back out of L1's share. Example with TypeH 8: a sum of 24 with
            ' 8 of it on Doc_Sick rows gives L1 3.00 and L9 1.00, a net 2 in Tpoint.
            sqlStr = "SELECT   Sum (LeaveI2 +  LeaveD2 ) as   C1   From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & _
                              " and  (TAM_TimeDay.Doc_Sick = 1 and     TAM_TimeDay.WorkDay between '" & ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')  "
            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L9") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else
                End If
            Else
            End If
            '______________ลาบวช------------------------
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT   Sum (LeaveI8 +  LeaveD8 ) as   C1   From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & _
                               " and  ( TAM_TimeDay.WorkDay between '" & ConvertDate(BeginDateReport) & _
                               "' and '" & ConvertDate(EndDateReport) & "')  "
            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L10") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else
                End If
            Else
            End If

            '__________ขาดงาน __________
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' L4 starts as the total of positive C_DayAbs_D values. The next query adds to it
            ' before the division step.
            sqlStr = "SELECT   Sum (C_DayAbs_D ) as  C1 From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & " and (C_DayAbs_D > 0 ) " & _
                               " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')  "
            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L4") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                Else

                End If
            Else
            End If
            '__________ออกก่อน __________
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            C1 = " and (C_Beforce = 1 )  and  (TAM_TimeDay.WorkDay between '" & _
            ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')   "

            ' The Beforce_TimeOut sum is added onto whatever L4 already holds. If L4 is still
            ' unset, Val(DBNull & "") gives 0, so the sum alone is stored.
            sqlStr = "SELECT sum(Beforce_TimeOut) as L1   From TAM_TimeDay Where Personid=" & Tempdr("PersonID") & C1
            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then

                ck = dsH.Tables("ckLeave").Rows.Count > 0
                If ck Then
                    dr1("L4") = Val(dr1("L4") & "") + Val(dsH.Tables("ckLeave").Rows(0)("L1") & "")
                End If

            Else

            End If

            '__________ไม่มีเวลาเข้า --------------
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Counts days of TypeOT 'N' that are flagged for no time-in and have no Timein, while
            ' the time-out flag is 0. COUNT returns 0 and not NULL when nothing matches, so L5
            ' stays unset in that case.
            sqlStr = "SELECT  count (WorkDay ) as  C1 From TAM_TimeDay Where TAM_TimeDay.TypeOT='N' and Personid=" & _
                     Tempdr("PersonID") & "  and  (   ( TAM_TimeDay.ckNo_TimeIn=1 and  TAM_TimeDay.Timein is  null ) and  TAM_TimeDay.ckNo_TimeOut =0 and TAM_TimeDay.WorkDay between '" & _
                     ConvertDate(BeginDateReport) & "' and '" & ConvertDate(EndDateReport) & "')  "

            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L5") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                End If
            End If
            '__________อื้น ๆ1 __________
            Try
                dsH.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            ' Mirror of the previous query: it counts days flagged for no time-out with a null
            ' TimeOut and the time-in flag at 0. The count goes to L6.
            sqlStr = "SELECT  count (WorkDay ) as  C1 From TAM_TimeDay Where TAM_TimeDay.TypeOT='N' and Personid=" & Tempdr("PersonID") & _
                               "  and  ( TAM_TimeDay.ckNo_TimeIn=0 and  (TAM_TimeDay.ckNo_TimeOut = 1 and TAM_TimeDay.TimeOut is  Null )  and TAM_TimeDay.WorkDay between '" & _
                               ConvertDate(BeginDateReport) & _
                               "' and '" & ConvertDate(EndDateReport) & "')  "

            Da_P.GetDataset(dsH, sqlStr, "ckLeave", False)
            ck = dsH.Tables("ckLeave").Rows.Count > 0
            If ck Then
                ckSS = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "") > 0
                If ckSS Then
                    dr1("L6") = Val(dsH.Tables("ckLeave").Rows(0)("C1") & "")
                End If
            Else

            End If


            ' Every L column except L3, L5 and L6 (the day counts) is divided by TypeH and
            ' formatted with two decimals; a value of 0 or less becomes "". Example: L1 = 12 with
            ' TypeH 8 gives "1.50".
            For strHh = 1 To 10
                If strHh <> 3 And strHh <> 5 And strHh <> 6 Then
                    ckSS = Val(dr1("L" & strHh) & "") > 0
                    If ckSS Then
                        dr1("L" & strHh) = Format(Val(dr1("L" & strHh) & "") / TypeH, "##.00")

                    Else
                        dr1("L" & strHh) = ""
                    End If
                End If
            Next


            ' Tpoint = L10 + L1 + L2 + L3/4 + L4 + L5/4 + L6/4 - L9, computed from the already
            ' formatted texts. Example: L1 1.50, L3 4 and L5 2 give 1.50 + 1 + 0.5 = "3.00". L7
            ' and L8 take no part.
            dr1("Tpoint") = Format((Val(dr1("L10") & "") + Val(dr1("L1") & "") + Val(dr1("L2") & "") + Val(dr1("L3") & "") / 4 + Val(dr1("L4") & "") + Val(dr1("L5") & "") / 4 + Val(dr1("L6") & "") / 4 - Val(dr1("L9") & "")), "###.00")
            ' A zero total is stored as "" so the report shows a blank cell and not 0.
            ckSS = Val(dr1("Tpoint") & "") = 0
            If ckSS Then
                dr1("Tpoint") = ""
            End If

            Try
                Dt_.Rows.Add(dr1)
            Catch ex As Exception

            End Try


            '--------------------------------------------------- Show Status-----------------------------
            Row2(1) = Row2(1) + 1
            ' The bar is updated only every 20th person. Example with 200 persons: at person 40 it
            ' shows Int(40/200*100) = 20.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ck = Row2(1) Mod 20 = 0
                If ck Then
                    XtraProgressBar1.BarValue = Int(CLng(Row2(1)) / CLng(Row2(0)) * 100)
                End If
            End If
            ' Lets the form repaint and handle input during the long loop. This means the user can
            ' still interact with the form while the report is being built.
            Application.DoEvents()
        Next
        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
        '_______________________________Save into Tab.TAP_tmppointReport-----------------
        Dim sqlConn As SqlConnection = New SqlConnection(sqlcon)
        Try
        sqlConn.Open()
        Dim bulkCopy As SqlBulkCopy = New SqlBulkCopy(sqlConn)
        ' Rows are sent to the server in batches of 1000.
        bulkCopy.BatchSize = 1000
        bulkCopy.NotifyAfter = 10000
        bulkCopy.DestinationTableName = "TAP_tmppointReport"
        bulkCopy.ColumnMappings.Add("PersonID", "PersonID")
        bulkCopy.ColumnMappings.Add("Com", "Com")
        bulkCopy.ColumnMappings.Add("L1", "L1")
        bulkCopy.ColumnMappings.Add("L2", "L2")
        bulkCopy.ColumnMappings.Add("L3", "L3")
        bulkCopy.ColumnMappings.Add("L4", "L4")
        bulkCopy.ColumnMappings.Add("L5", "L5")
        bulkCopy.ColumnMappings.Add("L6", "L6")
        bulkCopy.ColumnMappings.Add("L7", "L7")
        bulkCopy.ColumnMappings.Add("L8", "L8")
        bulkCopy.ColumnMappings.Add("L9", "L9")
        bulkCopy.ColumnMappings.Add("L10", "L10")
        bulkCopy.ColumnMappings.Add("Tpoint", "Tpoint")
        bulkCopy.WriteToServer(Dt_)
        bulkCopy.Close()
        Finally
            sqlConn.Close()
        End Try

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Creates the TmpSelect table in ds_ and binds gexLoanDetail to it, then loads the
    ''' TAM_ReportCase and PNM_EmpType master tables and binds their grids.
    ''' </summary>
    Sub NewTable()
        Dim dt As New DataTable
        Try
            dt.TableName = "TmpSelect"
            dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
            ' P_ID numbers new rows automatically, starting at 1 and rising by 1 per row.
            dt.Columns(0).AutoIncrement = True
            dt.Columns(0).AutoIncrementStep = 1
            dt.Columns(0).AutoIncrementSeed = 1
            dt.Columns.Add(New DataColumn("Col", GetType(Long)))
            dt.Columns.Add(New DataColumn("Select1", GetType(String)))
            dt.Columns.Add(New DataColumn("Select2", GetType(String)))
            dt.Columns.Add(New DataColumn("Begin", GetType(String)))
            dt.Columns.Add(New DataColumn("End", GetType(String)))

            ' If ds_ already holds a TmpSelect table, Tables.Add throws and the error is
            ' swallowed. The existing table is kept, and the binding below uses it.
            ds_.Tables.Add(dt)
        Catch ex As Exception

        End Try
        gexLoanDetail.SetDataBinding(ds_, "TmpSelect")

        col_Name()

        ' gexTableL binds by the name "TAM_ReportCase", so it relies on this call having placed a
        ' table of that name in ds_. The same holds for PNM_EmpType below.
        LoadTableMaster.TAM_ReportCase(ds_, Case_)
        gexTableL.SetDataBinding(ds_, "TAM_ReportCase")
        LoadTableMaster.PNM_EmpType(ds_, da_Table)
        gexEmptype.SetDataBinding(ds_, "PNM_EmpType")
    End Sub

End Class
