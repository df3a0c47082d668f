' Totals each person's approved leave days over the TS–TE date range and shows the result in two
' grids: one row per person and leave category, and one row per category with the number of people
' in it. Criteria rows the user builds in the TmpSelect grid are turned into SQL by _Wh, Ckcol and
' the S_W lookup table. Optional group and flag filters are added to those criteria. Process_
' loops over the matching people and writes the detail rows to tmp_CalSick by bulk copy, then
' reads that table back for the grouped summary. The load handler must run NewTable first, so that
' TmpSelect and Tcol exist before any criteria are entered or processed.
Imports System.Data.SqlClient
Public Class frmExportZENNERO
    ''' <summary>
    ''' Navigation dataset used only by the toolbar's first, previous, next and last buttons through
    ''' da_Navigation.
    ''' </summary>
    Private ds_Navigation As DataSet = New DataSet()
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    Private LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster

    ''' <summary>
    ''' Shared working dataset holding every table this form fills: TAM_GroupSick1, PNT_Person,
    ''' TotalPerson, CkLeave, SumLeave, TotalH and the DataLoad&lt;i&gt; drop-down lists.
    ''' </summary>
    Private ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Private ds As New DataSet
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    Dim CkAED As String

    Dim GNode As TreeNode

    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer, LabelTime(40), InComeAutoTime(40) As String, i As Integer
    Dim ck_loadFirst As Boolean
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    ''' <summary>
    ''' PgBar(0) holds the number of people to process and PgBar(1) the number done so far; together
    ''' they set the progress percentage.
    ''' </summary>
    Dim PgBar(2) As Long
    Dim ckWh As String
    Dim ckcomboEmp As Boolean
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button2 is the default, so pressing Enter cancels instead of starting the run.
        If MessageBox.Show("คุณต้องการที่จะทำการตรวจสอบข้อมูลการทำงานติดต่อกันใช่หรือไม่", TMsg.คำเตือน, _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        Call Process_()

    End Sub
    Private Sub frmExportZENNERO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadLang()
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        ckWh = ""
        ' NewTable must come first because it creates TmpSelect and Tcol in ds_, which the
        ' criteria grid binds to.
        Call NewTable()
        ' Both ends of the range start at the current moment, so the first run covers a single day
        ' unless the user changes them.
        TE.Value = Now
        TS.Value = Now
        Try
            ' On the first load the table does not exist yet, so the name lookup returns Nothing
            ' and Clear throws; the empty Catch absorbs that.
            ds_Table.Tables("TAM_GroupSick1").Clear()
        Catch ex As Exception

        End Try

        ' Only active groups, with Status 0 or NULL, are offered in the Mcctype1 combo used to
        ' filter by group.
        sqlStr = " SELECT  * From TAM_GroupSick1  WHERE (Status = 0) OR " & _
                 " (Status IS NULL)  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupSick1", False)
        Mcctype1.SetDataBinding(ds_Table, "TAM_GroupSick1")
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tags 6 to 9 (record navigation) and 13 (close) do anything; the other tags fall
        ' through with no action.
        Select Case e.Button.Tag
            Case 1

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")

            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select

    End Sub

    Public Sub Process_()
        Dim Wh As String
        ' The criteria-grid filter is built before the person query because it is appended
        ' straight into that query's WHERE text.
        Wh = _Wh()
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlPersonName & LoginTime.sqlForm & LoginTime.L_Wh & " " & Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        ReDim PgBar(2)

        Call ckTE()

        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        XtraProgressBar1.BarValue = 0
        ' The person count is taken before the loop so the progress percentage has a fixed
        ' denominator.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        ' On every run after the first, adding TotalPerson fails with a duplicate-name error; the
        ' Catch lets the existing table be reused, and it is emptied just below.
        Try
            Dim TotalPerson As New DataTable
            TotalPerson.TableName = "TotalPerson"
            TotalPerson.Columns.Add(New DataColumn("No_", Type.GetType("System.Double")))
            TotalPerson.Columns.Add(New DataColumn("T1", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T2", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T3", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T4", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T5", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T6", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T7", Type.GetType("System.String")))
            TotalPerson.Columns.Add(New DataColumn("T8", Type.GetType("System.Double")))

            ds_Table.Tables.Add(TotalPerson)

        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TotalPerson").Clear()
        Catch ex As Exception

        End Try
        Dim sqlTT, sqlTT2 As String

        Dim i As Integer = 0
        Dim Condition As String = ""
        sqlTT = "" : sqlTT2 = ""
        ' If a group is chosen in Mcctype1, both leave queries are limited to that group's ID.
        If Mcctype1.Text <> "" Then
            Condition = " and TAP_LeaveForm.TAM_GroupSick1ID= " & Mcctype1.Value
        End If

        ' R1 and R2 set the ckType1 filter to 1 or 0; if neither is checked there is no filter; if
        ' both were checked, R2's later assignment would win. cR1 and cR2 work the same way for
        ' ckType2.
        If R1.Checked Or R2.Checked Then
            If R1.Checked Then
                sqlTT = " and  TAP_LeaveForm.ckType1= 1 "
            End If
            If R2.Checked Then
                sqlTT = " and  TAP_LeaveForm.ckType1= 0 "
            End If
        End If
        If cR1.Checked Or cR2.Checked Then
            If cR1.Checked Then
                sqlTT2 = " and  TAP_LeaveForm.ckType2= 1 "
            End If
            If cR2.Checked Then
                sqlTT2 = " and  TAP_LeaveForm.ckType2= 0 "
            End If
        End If
        For Each dr As DataRow In ds_Table.Tables("PNT_Person").Rows
            PgBar(1) = PgBar(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage of people done; for example, 3 of 8 gives Int(37.5) = 37. Updates
                ' stop once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100) ' คำนวณค่า Progress
                XtraProgressBar1.TextBegin = dr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)

            End If


            Try
                ds_Table.Tables("CkLeave").Clear()
            Catch ex As Exception

            End Try

            ' Finds each distinct combination of the two flags and the two group IDs among this
            ' person's approved, undeleted leave that overlaps the range. The test start <= TE and
            ' end >= TS catches any overlap, e.g. leave on days 3–6 against a range of days 5–10.
            sqlStr = " SELECT DISTINCT  TAP_LeaveForm.ckType2, " & _
                              " TAP_LeaveForm.ckType1, " & _
                              "TAP_LeaveForm.TAM_GroupSick1ID, " & _
                              "TAP_LeaveForm.TAM_GroupSick2ID , " & _
                              "TAM_GroupSick1.Name_  as NameType1, " & _
                              "TAM_GroupSick2.Name_ as NameType2  " & _
                             "FROM  TAP_LeaveForm " & _
                                 "INNER JOIN  TAM_GroupSick2 ON TAP_LeaveForm.TAM_GroupSick2ID = TAM_GroupSick2.TAM_GroupSick2ID " & _
                                 "INNER JOIN TAM_GroupSick1 ON TAP_LeaveForm.TAM_GroupSick1ID = TAM_GroupSick1.TAM_GroupSick1ID " & _
                         " Where  TAP_LeaveForm.PersonID=" & dr("PersonID") & _
                         " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  " & _
                    "(TAP_LeaveForm.Leave_DateS <= '" & ConvertDate(TE.Value.Date) & _
                    "') AND (TAP_LeaveForm.Leave_DateE >= '" & ConvertDate(TS.Value.Date) & _
                    "')   " & Condition & sqlTT & sqlTT2

            da_Table.GetDataset(ds_Table, sqlStr, "CkLeave", False)

            For Each dr1 As DataRow In ds_Table.Tables("CkLeave").Rows

                Try
                    ds_Table.Tables("SumLeave").Clear()
                Catch ex As Exception

                End Try
                ' A flag that cannot be compared with True, such as a database null, throws inside
                ' the Try, and the flag stays 0.
                Dim ckType1, ckType2 As Integer
                ckType1 = 0 : ckType2 = 0
                Try
                    If dr1("ckType1") = True Then
                        ckType1 = 1
                    End If
                Catch ex As Exception

                End Try
                Try
                    If dr1("ckType2") = True Then
                        ckType2 = 1
                    End If
                Catch ex As Exception

                End Try
                ' Loads the individual leave rows that have exactly this flag and group
                ' combination and ID_Leave = 2, still limited to the overlap with the range.
                sqlStr = " SELECT Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Leave_type " & _
                         " FROM  TAP_LeaveForm  " & _
                         " Where  ckType1=" & ckType1 & _
                         " and ckType2=" & ckType2 & _
                         " and TAM_GroupSick1ID=" & dr1("TAM_GroupSick1ID") & _
                         " and TAM_GroupSick2ID=" & dr1("TAM_GroupSick2ID") & _
                         " and  ID_Leave=2 and TAP_LeaveForm.PersonID=" & dr("PersonID") & _
                         " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  " & _
                         "(TAP_LeaveForm.Leave_DateS <= '" & ConvertDate(TE.Value.Date) & _
                         "') AND (TAP_LeaveForm.Leave_DateE >= '" & ConvertDate(TS.Value.Date) & _
                         "')   " & "  " & Condition & sqlTT & sqlTT2

                da_Table.GetDataset(ds_Table, sqlStr, "SumLeave", False)
                Dim sumDay As Double = 0
                For Each dr2 As DataRow In ds_Table.Tables("SumLeave").Rows

                    ' Leave_type 1 counts whole days; types 3 and 4 each add half a day.
                    Select Case dr2("Leave_type")
                        Case 1
                            ' A leave that starts and ends on the same date counts as exactly one
                            ' day, without clipping to the range.
                            If dr2("Leave_DateS") = dr2("Leave_DateE") Then
                                sumDay = sumDay + 1
                            Else

                                Dim LDS, LDE As Date
                                LDS = dr2("Leave_DateS")
                                LDE = dr2("Leave_DateE")
                                ' A multi-day leave is clipped to the range before counting. For
                                ' example, leave on days 3–12 with a range of days 5–10 becomes
                                ' days 5–10, and DateDiff 5 + 1 gives 6 days.
                                If TS.Value.Date > LDS.Date Then
                                    LDS = TS.Value.Date
                                End If
                                If TE.Value.Date < LDE.Date Then
                                    LDE = TE.Value.Date
                                End If
                                sumDay = sumDay + DateDiff(DateInterval.Day, LDS, LDE) + 1
                            End If

                        Case 2


                        Case 3 'เช้า

                            sumDay = sumDay + 0.5
                        Case 4 'บ่าย
                            sumDay = sumDay + 0.5
                    End Select
                Next

                ' Only combinations with a positive total become rows. The counter i numbers those
                ' rows across all people in order.
                If sumDay > 0 Then

                    Dim dr2 As DataRow = ds_Table.Tables("TotalPerson").NewRow

                    i = i + 1
                    dr2("No_") = i
                    dr2("T1") = dr("NName") & ""
                    dr2("T2") = dr("PositionNameT") & ""
                    dr2("T3") = dr("Cmb3NameT") & ""
                    ' T4 and T5 store fixed Thai labels chosen by the two flags, so later grouping
                    ' and filtering compare these label strings, not the flag values.
                    If ckType1 = 0 Then
                        dr2("T4") = "ไม่สัมผัส"
                    Else
                        dr2("T4") = "สัมผัส"
                    End If
                    If ckType2 = 0 Then
                        dr2("T5") = "ไม่ใช่จากการทำงาน"
                    Else
                        dr2("T5") = "จากการทำงาน"
                    End If
                    dr2("T6") = dr1("NameType1") & ""
                    dr2("T7") = dr1("NameType2") & ""
                    dr2("T8") = sumDay
                    ds_Table.Tables("TotalPerson").Rows.Add(dr2)

                End If

            Next

            ' Lets the form repaint and update the progress bar between people during this long
            ' loop.
            System.Windows.Forms.Application.DoEvents()
        Next
        Try
            cExecute = New connExecute("")
            ' เริ่มต้น Transaction
            cExecute.BeginTransaction()

            cmdsqlStr = ""
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()


            ' ผูก Transaction เข้ากับคำสั่ง SqlCommand
            cExecute.Transaction()

            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


        ' tmp_CalSick is truncated and refilled, so it holds only the latest run. The TotalH query
        ' below reads it, so the bulk copy must finish first.
        Using cn As New SqlConnection(sqlcon)
        cn.Open()
        Dim cmd As New SqlCommand("truncate Table [tmp_CalSick]", cn)
        cmd.ExecuteNonQuery()

        Dim bulkcopy As New SqlBulkCopy(cn)
        ' Rows are sent to the server in batches of 1000.
        bulkcopy.BatchSize = 1000
        bulkcopy.NotifyAfter = 10000
        bulkcopy.DestinationTableName = "tmp_CalSick"
        ' Each TotalPerson column maps to the column of the same name in tmp_CalSick.
        bulkcopy.ColumnMappings.Add("No_", "No_")
        bulkcopy.ColumnMappings.Add("T1", "T1")
        bulkcopy.ColumnMappings.Add("T2", "T2")
        bulkcopy.ColumnMappings.Add("T3", "T3")
        bulkcopy.ColumnMappings.Add("T4", "T4")
        bulkcopy.ColumnMappings.Add("T5", "T5")
        bulkcopy.ColumnMappings.Add("T6", "T6")
        bulkcopy.ColumnMappings.Add("T7", "T7")
        bulkcopy.ColumnMappings.Add("T8", "T8")
        bulkcopy.WriteToServer(ds_Table.Tables("TotalPerson"))
        bulkcopy.Close()
        cn.Close()
        End Using


        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False

        ' The detail grid binds to the in-memory TotalPerson table, not to tmp_CalSick.
        gexTime.SetDataBinding(ds_Table, "TotalPerson")

        Try
            ds_Table.Tables("TotalH").Clear()
        Catch ex As Exception

        End Try
        ' Sums days per group name (T6), T3, T4 and T5, and renames the output columns T1 to T6.
        ' The constant 0 in T5 is a placeholder that the loop below overwrites with a head count.
        sqlStr = "SELECT T6 AS T1, T3 AS T2, T4 AS T3, T5 AS T4,0 as T5, SUM(T8) AS T6 " & _
                                "FROM tmp_CalSick " & _
                                "GROUP BY T6, T3, T4, T5"
        da_Table.GetDataset(ds_Table, sqlStr, "TotalH", False)
        For Each dr1 As DataRow In ds_Table.Tables("TotalH").Rows

            Try
                ds_Table.Tables("CkLeave").Clear()
            Catch ex As Exception

            End Try

            ' Counts the distinct person names (T1) in each summary group, with single quotes
            ' doubled in each compared value. The row count of CkLeave becomes that group's T5.
            sqlStr = " SELECT DISTINCT T1  FROM tmp_CalSick   " & _
                        " Where  T6 ='" & Replace(dr1("T1") & "", "'", "''") & "' and T3 ='" & Replace(dr1("T2") & "", "'", "''") & _
                        "' and T4 ='" & Replace(dr1("T3") & "", "'", "''") & "' and " & _
                        " T5='" & Replace(dr1("T4") & "", "'", "''") & "'  "

            da_Table.GetDataset(ds_Table, sqlStr, "CkLeave", False)
            dr1("T5") = ds_Table.Tables("CkLeave").Rows.Count
        Next

        ' The summary grid binds to TotalH after every T5 count has been written.
        Me.GridEX1.SetDataBinding(Me.ds_Table, "TotalH")
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Shows the criteria panels; Button5 hides them again and reruns the processing.
        G1.Visible = True
        G2.Visible = True

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        G1.Visible = False
        G2.Visible = False
        Call Process_()
    End Sub
    ''' <summary>
    ''' ds_ holds TmpSelect, the user's criteria rows, and Tcol, the list of columns they can pick
    ''' from.
    ''' </summary>
    Dim ds_ As New DataSet
    ''' <summary>
    ''' S_W is indexed by column id from Tcol. Slot 0 is the SQL expression, slot 1 the table for
    ''' drop-down lookups, and slot 2 the delimiter placed around entered values.
    ''' </summary>
    Dim S_W(30, 3) As String
    ''' <summary>
    ''' Builds column ids 1 to 11, each with a display name in Tcol and the matching S_W entry. The
    ''' id stored in a criteria row's Col field is what _Wh and Ckcol use to index S_W.
    ''' </summary>
    Public Sub col_Name()
        Dim drow As DataRow
        Dim ctable As New DataTable
        ctable.TableName = "Tcol"
        ctable.Columns.Add(New DataColumn("P_ID", Type.GetType("System.Int64")))
        ctable.Columns.Add(New DataColumn("ColumnName", Type.GetType("System.String")))
        ds_.Tables.Add(ctable)
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 1
        drow("ColumnName") = TMsg.รหัสพนักงาน
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(1, 0) = " PNT_Person.PersonCode " : S_W(1, 1) = " PNT_Person " : S_W(1, 2) = "'" : S_W(1, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 2
        drow("ColumnName") = LoginTime.L_Cmb1
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(2, 0) = "  PNM_Cmb1.Cmb1Code  " : S_W(2, 1) = " PNM_Cmb1 " : S_W(2, 2) = "'" : S_W(2, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 3
        drow("ColumnName") = LoginTime.L_Cmb2
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(3, 0) = "  PNM_Cmb2.Cmb2Code  " : S_W(3, 1) = " PNM_Cmb2 " : S_W(3, 2) = "'" : S_W(3, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 4
        drow("ColumnName") = LoginTime.L_Cmb3
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(4, 0) = "  PNM_Cmb3.Cmb3Code  " : S_W(4, 1) = " PNM_Cmb3 " : S_W(4, 2) = "'" : S_W(4, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 5
        drow("ColumnName") = LoginTime.L_Cmb4
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(5, 0) = "  PNM_Cmb4.Cmb4Code  " : S_W(5, 1) = " PNM_Cmb4 " : S_W(5, 2) = "'" : S_W(5, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 6
        drow("ColumnName") = LoginTime.L_Cmb5
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(6, 0) = "  PNM_Cmb5.Cmb5Code  " : S_W(6, 1) = " PNM_Cmb5 " : S_W(6, 2) = "'" : S_W(6, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 7
        drow("ColumnName") = LoginTime.L_Cmb6
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(7, 0) = "  PNM_Cmb6.Cmb6Code  " : S_W(7, 1) = " PNM_Cmb6 " : S_W(7, 2) = "'" : S_W(7, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 8
        drow("ColumnName") = "คนต่างชาติ"
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(8, 0) = "PNT_Person.ChkNation" : S_W(8, 1) = " PNT_Person " : S_W(8, 2) = "'" : S_W(8, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 9
        drow("ColumnName") = "ตำแหน่ง"
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(9, 0) = "PNM_Position.PositionCode" : S_W(9, 1) = " PNM_Position " : S_W(9, 2) = "'" : S_W(9, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 10
        drow("ColumnName") = "ชื่อ "
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(10, 0) = "PNT_Person.FnameT  + '   ' + LnameT  " : S_W(10, 1) = " PNT_Person " : S_W(10, 2) = "'" : S_W(10, 3) = ""
        drow = ds_.Tables("Tcol").NewRow
        drow("P_ID") = 11
        drow("ColumnName") = "ประเภทพนักงาน"
        ds_.Tables("Tcol").Rows.Add(drow)
        S_W(11, 0) = "PNM_EmpType.EmpTypeCode" : S_W(11, 1) = " PNM_EmpType " : S_W(11, 2) = "'" : S_W(11, 3) = ""
        gexLoanDetail.DropDowns.Item(0).SetDataBinding(ds_, "Tcol")
    End Sub
    ''' <summary>
    ''' TmpSelect P_ID auto-increments from 1, so it follows the order rows are entered. Col holds
    ''' the column id, Select1 the connector to the next row, Select2 the comparison operator, and
    ''' Begin and End the values.
    ''' </summary>
    Public Sub NewTable()
        Dim table As New DataTable
        Try
            table.TableName = "TmpSelect"
            table.Columns.Add(New DataColumn("P_ID", Type.GetType("System.Int64")))
            table.Columns(0).AutoIncrement = True
            table.Columns(0).AutoIncrementStep = 1
            table.Columns(0).AutoIncrementSeed = 1
            table.Columns.Add(New DataColumn("Col", Type.GetType("System.Int64")))
            table.Columns.Add(New DataColumn("Select1", Type.GetType("System.String")))
            table.Columns.Add(New DataColumn("Select2", Type.GetType("System.String")))
            table.Columns.Add(New DataColumn("Begin", Type.GetType("System.String")))
            table.Columns.Add(New DataColumn("End", Type.GetType("System.String")))
            ' If the table already exists, the Add throws and the Catch skips it. The grid binding
            ' and col_Name still run.
            ds_.Tables.Add(table)
        Catch ex As Exception

        End Try
        gexLoanDetail.SetDataBinding(ds_, "TmpSelect")
        Call col_Name()
    End Sub
    Private Sub gexLoanDetail_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLoanDetail.DropDown
        ' Nothing is loaded until a column id has been chosen in the row's first cell.
        If Trim(gexLoanDetail.GetValue(0) & "") = "" Then
            Exit Sub
        End If
        Select Case e.Column.Index
            Case 2, 3
                ' Opening the drop-down in grid column 2 or 3 loads the value list for the column
                ' id stored in column 0.
                Call get_Col(gexLoanDetail.GetValue(0))
        End Select
    End Sub
    ''' <summary>
    ''' Loads the value list for column id i once, into ds_Table table DataLoad&lt;i&gt;, and marks
    ''' ck(i). Later calls only rebind drop-downs 1 and 2 to that cached table.
    ''' </summary>
    Public Sub get_Col(ByVal i As Integer)
        Dim WH As String = LoginTime.L_Wh
        If ck(i) = False Then
            ' These ids return a code (Tname) plus a display name (Code), so the second drop-down
            ' column is shown. Other ids return only Tname and hide it.
            If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 6 Or i = 7 Or i = 9 Or i = 11 Then
                Select Case i
                    Case 9
                        sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname , PositionCode + ''+ PositionNameT as Code  " & LoginTime.sqlForm & WH & "  order by  " & S_W(i, 0)
                    Case 11
                        sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname , EmpTypeCode + ''+ EmpTypeNameT as Code  From PNM_EmpType   order by  " & S_W(i, 0)
                    Case Else
                        ' The name column comes from the id. For example, i = 4 gives Cmb3NameT
                        ' from PNM_Cmb3, which matches S_W(4, 1).
                        sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname  ,  " & "Cmb" & i - 1 & "NameT  as Code" & " FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                End Select
                gexLoanDetail.DropDowns(1).Columns(1).Visible = True
                gexLoanDetail.DropDowns(2).Columns(1).Visible = True
            Else
                If i = 1 Then
                    sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname " & LoginTime.sqlForm & WH & "  Order by PNT_Person.PersonCode"
                ElseIf i = 10 Then
                    ' Id 10 (full name) is the only list loaded without DISTINCT.
                    sqlStr = "SELECT   " & S_W(i, 0) & " as Tname FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                Else
                    sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                End If
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            End If
            da_Table.GetDataset(ds_Table, sqlStr, "DataLoad" & i, False)
            gexLoanDetail.DropDowns(1).DataBindings.Clear()
            gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoad" & i)
            gexLoanDetail.DropDowns(2).DataBindings.Clear()
            gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoad" & i)
            ck(i) = True
        Else
            gexLoanDetail.DropDowns(1).DataBindings.Clear()
            gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoad" & i)
            gexLoanDetail.DropDowns(2).DataBindings.Clear()
            gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoad" & i)
        End If

    End Sub
    ''' <summary>
    ''' Cache flags indexed by column id; ids above 20 would fall outside the array.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' Builds the comparison that follows the column expression. With both Begin and End filled it
    ''' uses BETWEEN, for example col 1 with A001 and A050 gives " Between 'A001' And  'A050'".
    ''' Otherwise it uses "=" or the Select2 operator with Begin. Single quotes in values are
    ''' doubled.
    ''' </summary>
    Public Function Ckcol(ByVal dr As DataRow) As String
        If dr("Begin") & "" <> "" And dr("End") & "" <> "" Then
            Ckcol = " Between " & S_W(dr("col"), 2) & Replace(dr("Begin") & "", "'", "''") & S_W(dr("col"), 2) & " And  " & S_W(dr("col"), 2) & Replace(dr("End") & "", "'", "''") & S_W(dr("col"), 2)
        Else
            If dr("Select2") & "" = "" Then
                Ckcol = " = " & S_W(dr("col"), 2) & Replace(dr("Begin") & "", "'", "''") & S_W(dr("col"), 2)
            Else
                Ckcol = CompareOperator(dr("Select2") & "") & " " & S_W(dr("col"), 2) & Replace(dr("Begin") & "", "'", "''") & S_W(dr("col"), 2)
            End If
        End If
        ' Column 8 is a boolean field, so the text True and False is turned into 1 and 0, e.g. "=
        ' 'True'" becomes "= '1'".
        If dr("Col") = 8 Then
            Ckcol = Ckcol.Replace("True", "1")
            Ckcol = Ckcol.Replace("False", "0")
        End If
    End Function
    Private Function CompareOperator(ByVal op As String) As String
        ' Collapses spaces and tabs and upper-cases the text, so " not   like " becomes "NOT
        ' LIKE". It is used only if it appears in SqlOperators; anything else becomes " = ".
        Dim norm As String = String.Join(" ", op.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)).ToUpperInvariant()
        If Array.IndexOf(SqlOperators, norm) >= 0 Then Return " " & norm
        Return " = "
    End Function
    ''' <summary>
    ''' Joins the criteria rows into one parenthesised condition, returned as " and ( ... )", or an
    ''' empty string when there are no rows. Each row's Select1 connector, read through SqlWord
    ''' against SqlConnectors, joins it to the next row. A blank connector becomes OR.
    ''' </summary>
    Public Function _Wh() As String
        _Wh = "" : Dim sSELECT, swh As String : sSELECT = "" : swh = ""
        For Each dr As DataRow In ds_.Tables("TmpSelect").Rows
            ' The row with P_ID 1 starts the expression. It reads its connector only when there
            ' are more rows.
            If dr("P_ID") = 1 Then
                swh = S_W(dr("col"), 0) & Ckcol(dr)
                If ds_.Tables("TmpSelect").Rows.Count > 1 Then
                    sSELECT = SqlWord(dr, "Select1", SqlConnectors)
                    If sSELECT.Trim = "" Then sSELECT = " OR "
                End If
            ElseIf swh = "" Then
                swh = S_W(dr("col"), 0) & Ckcol(dr)
                sSELECT = SqlWord(dr, "Select1", SqlConnectors)
                If sSELECT.Trim = "" Then sSELECT = " OR "
            ElseIf dr("Select1") & "" = "" Then
                swh = swh & " " & sSELECT & "  " & S_W(dr("col"), 0) & Ckcol(dr)
            Else
                swh = swh & " " & sSELECT & " " & S_W(dr("col"), 0) & Ckcol(dr)
                sSELECT = SqlWord(dr, "Select1", SqlConnectors)
                If sSELECT.Trim = "" Then sSELECT = " OR "
            End If
        Next
        If swh <> "" Then
            _Wh = " and ( " & swh & " )"
        End If
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        G1.Visible = False
        G2.Visible = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' Clears the criteria rows and the group and flag filters, so the next run covers
            ' every person matched by the login filter.
            ds_.Tables("TmpSelect").Clear()
        Catch ex As Exception

        End Try
        R1.Checked = False
        R2.Checked = False
        cR1.Checked = False
        cR2.Checked = False
        Mcctype1.Text = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim so As New frmExportProcess
        Try
            ' Hands the export form its own copy of the detail table. If no run has happened yet,
            ' the table is missing and the Catch swallows the error.
            so.ds_.Tables.Add(ds_Table.Tables("TotalPerson").Copy)
            so.gdxExport = gexTime
            so.Old_DaTA_ = "Export Excel"
            so.New_DaTA_ = Me.Name
            so.ShowDialog()
            so.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim so As New frmExportProcess
        Try
            ' Same as the detail export but for the grouped summary table and its grid.
            so.ds_.Tables.Add(ds_Table.Tables("TotalH").Copy)
            so.gdxExport = GridEX1
            so.Old_DaTA_ = "Export Excel"
            so.New_DaTA_ = Me.Name
            so.ShowDialog()
            so.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Opens the group list form modally; this form's data is not refreshed afterwards.
        Dim so As New frmGroupSickListNA
        so.ShowDialog()
    End Sub
End Class
