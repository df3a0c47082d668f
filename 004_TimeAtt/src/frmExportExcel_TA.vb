' Builds a per-employee, per-day attendance grid for the date range ccb1 to ccb2 and passes it to
' an export form. Show calls Cal. Cal rebuilds the tmpExport table and the grid's day columns
' (CrateTable), then loads the filtered employees (Load_person). For each employee it reads
' first-shift rows and fills each day's cell with the scan machine names, or machine numbers, or
' the shift code. Every query goes through da_Table into the shared ds_Table by table name, and
' each table is cleared before it is refilled. The filter combos are bound to lookup tables that
' Load_DataSelect loads at form load.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmExportExcel_TA
   ''' <summary>
   ''' Shared dataset for every named table on the form: the combo lookups, PNT_Person,
   ''' Leave_Process, TAP_TimeInOut and the tmpExport result. Methods find each other's data only by
   ''' these table names.
   ''' </summary>
   Public ds_Table As New DataSet
   Private LoadTableMaster As New ConnLoadTableMaster
   ''' <summary>
   ''' Becomes True once the employee combos have been bound to Rdb_IDEmp, so SetEmp binds them only
   ''' on the first click.
   ''' </summary>
   Private ckcomboEmp As Boolean
   ''' <summary>
   ''' Fills named tables in ds_Table through GetDataset for every query in this form.
   ''' </summary>
   Private da_Table As New Mydata(adoConn, "", "")
   Private dr As DataRow

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    'Button_Select_Person เลือกก.
    Sub Load_person()
        ' Each radio check below replaces Where, so the last checked option wins. Every fragment
        ' starts with " and", so it depends on LoginTime.L_Wh to have opened the WHERE clause
        ' already. With rdb_All, no extra condition is added.
        Dim Where As String = ""
        If rdb_All.Checked Then
            Where = ""
        End If
        If rdb_Cm1.Checked Then
            ' The group value picks the master table and code column. For example, 3 gives
            ' PNM_Cmb3.Cmb3Code. Equal start and end texts give an exact match, otherwise a range
            ' between the two cmCode values read from the dropdown grids. With no group chosen
            ' (value 0), no filter is added.
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    Where = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & DirectCast(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "" & "'   ) "
                Else
                    Where = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & DirectCast(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "" & "' and '" & DirectCast(mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "" & "') "
                End If
            End If
        End If
        If rdb_IDEmp.Checked Then

            If txtEmp.Text <> "" Then
                Dim CodeList As String = ""
                ' Codes are split on commas and trimmed, so "1234, 456" yields '1234' and
                ' '456'. Embedded quotes are doubled before going into the IN list.
                Dim P_Emp() As String = txtEmp.Text.Split(",")
                Dim I As Integer
                For I = 0 To P_Emp.Length - 1
                    If CodeList = "" Then
                        CodeList = "'" & P_Emp(I).Trim().Replace("'", "''") & "'"
                    Else
                        CodeList &= ",'" & P_Emp(I).Trim().Replace("'", "''") & "'"
                    End If
                Next
                Where = " and (PNT_Person.PersonCode in (" & CodeList & "))"
            Else
                ' An empty end combo means a single code. For example, start "1001" alone gives
                ' PersonCode = '1001', while start "1001" with end "1050" gives a BETWEEN range.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    Where = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
                Else
                    Where = " and (PNT_Person.PersonCode = '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "')  "

                End If
            End If


        End If

        ' Tables("PNT_Person") returns Nothing on the first run, so Clear throws and the empty
        ' Catch skips it. Later runs empty the previous result before the refill.
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try
        Dim sType As String = ""
        ' The salary-type filter applies only when exactly one box is ticked: CheckBox1 gives 'D',
        ' CheckBox2 gives 'M'. Ticking both or neither leaves the type unfiltered.
        If (Not CheckBox1.Checked = CheckBox2.Checked) Then
            If CheckBox1.Checked Then
                sType = "  and PNT_Person.TypeProcessSalary='D'  "
            End If

            If CheckBox2.Checked Then
                sType = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
            ' The FROM clause and base joins come from LoginTime.sqlForm; this query adds the
            ' joins to TAP_DataTime, employee type and level. Cal later reads PersonId,
            ' PersonCardID, the six group names, EmpTypeNameT and LevelT from each row. Sorting by
            ' PersonCode fixes the export row order.
            sqlStr = "SELECT  TAP_DataTime.*, PNT_Person.PersonCardID,  PNM_Position.PositionNameT,PNM_EmpType.EmpTypeNameT,  PNM_Level.LevelT , PNT_Person.TypeProcessSalary, PNT_Person.StartDate,   PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " & _
                        "" & LoginTime.sqlForm & "  INNER JOIN  TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   INNER JOIN  PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID  " & LoginTime.L_Wh & Where & sType & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)


    End Sub
    ''' <summary>
    ''' Creates tmpExport with eleven fixed columns plus one string column per day from ccb1 to
    ''' ccb2, and keeps the grid's day columns in step with it. If ccb2 is before ccb1, the loop
    ''' adds no day columns.
    ''' </summary>
    Sub CrateTable()
        ' The previous tmpExport is removed on every run. Tables loaded by Load_DataSelect are
        ' kept.
        If ds_Table.Tables.Contains("tmpExport") Then ds_Table.Tables.Remove("tmpExport")
        Try

            Dim tbl As DataTable = New DataTable()
        tbl.TableName = "tmpExport"
        tbl.Columns.Add(New DataColumn("PersonId", GetType(System.Double)))

        tbl.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Name_Surname", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Cmb1NameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Cmb2NameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Cmb3NameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Cmb4NameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Cmb5NameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("Cmb6NameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("EmpTypeNameT", GetType(System.String)))
        tbl.Columns.Add(New DataColumn("LevelT", GetType(System.String)))

        Dim Date_Start As Date = ccb1.Value.Date
        ' All earlier day columns are hidden first, so a shorter range doesn't show leftovers. For
        ' example, after a 5-day run, a 3-day run shows D1 to D3 and hides D4 and D5. The
        ' IsNumeric test keeps other columns whose key starts with D visible.
        For Each col As Janus.Windows.GridEX.GridEXColumn In grd_Detail.Tables(0).Columns
            If col.Key.StartsWith("D") AndAlso IsNumeric(col.Key.Substring(1)) Then col.Visible = False
        Next
        Do While Date_Start <= ccb2.Value.Date
            Dim DayCol As String = DayKey(Date_Start)
            ' Day columns are keyed by position in the range ("D1" is the start date), so each
            ' date in the range gets its own column.
            tbl.Columns.Add(New DataColumn(DayCol, GetType(System.String)))
            Try
                ' The grid lookup throws when the column is missing, so the Catch is where new day
                ' columns are added. Grid columns from earlier runs are reused by position with
                ' their captions refreshed.
                If grd_Detail.Tables(0).Columns(DayCol).Key = DayCol Then
                    ' The caption shows the real date, for example "05/03/24", while the key stays
                    ' positional.
                    grd_Detail.Tables(0).Columns(DayCol).Caption = Format(Date_Start, "dd/MM/yy")
                    grd_Detail.Tables(0).Columns(DayCol).Visible = True
                End If
            Catch ex As Exception
                grd_Detail.Tables(0).Columns.Add(DayCol)
                grd_Detail.Tables(0).Columns(DayCol).Caption = Format(Date_Start, "dd/MM/yy")
                grd_Detail.Tables(0).Columns(DayCol).DataMember = DayCol
                grd_Detail.Tables(0).Columns(DayCol).Width = 80
                grd_Detail.Tables(0).Columns(DayCol).TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
            End Try
            Date_Start = Date_Start.AddDays(1)
        Loop
        ' The table is added only after every column exists. An error inside the Try skips this
        ' line, and the empty Catch leaves the exception unreported.
        ds_Table.Tables.Add(tbl)

        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("tmpExport").Rows.Clear()
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Order matters: CrateTable must create tmpExport and its day columns before rows are filled,
    ''' and Load_person must refill PNT_Person before the loop reads it.
    ''' </summary>
    Sub Cal()

        CrateTable()

        Load_person()

        Dim dr1 As DataRow

        Dim LCheck(2) As Long
        Call ckTE()

        LCheck(0) = 0
        LCheck(1) = 0
        LCheck(2) = 0
        XtraProgressBar1.BarValue = 0
        ' LCheck(0) holds the total row count and LCheck(1) the current row. The bar shows a
        ' percentage, for example row 3 of 40 gives Int(7.5) = 7. It skips the update on every
        ' tenth row and stops updating once BarMax is reached.
        LCheck(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each dr1 In ds_Table.Tables("PNT_Person").Rows
            LCheck(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If LCheck(1) Mod 10 <> 0 Then XtraProgressBar1.BarValue = Int(LCheck(1) / LCheck(0) * 100)
            End If
            ' DoEvents lets the progress panel repaint. It also lets other button clicks run while
            ' the loop is still going; Show stays disabled until Cal returns.
            Application.DoEvents()

            ' One output row per employee, filled with the fixed columns first. Day cells stay
            ' empty unless a shift below fills them.
            Dim drEx As DataRow = ds_Table.Tables("tmpExport").NewRow
            drEx("PersonId") = dr1("PersonId")
            drEx("PersonCode") = dr1("PersonCode")
            drEx("Name_Surname") = dr1("Name_Surname")
            drEx("Cmb1NameT") = dr1("Cmb1NameT")
            drEx("Cmb2NameT") = dr1("Cmb2NameT")
            drEx("Cmb3NameT") = dr1("Cmb3NameT")
            drEx("Cmb4NameT") = dr1("Cmb4NameT")
            drEx("Cmb5NameT") = dr1("Cmb5NameT")
            drEx("Cmb6NameT") = dr1("Cmb6NameT")
            drEx("EmpTypeNameT") = dr1("EmpTypeNameT")
            drEx("LevelT") = dr1("LevelT")

            Try
                ds_Table.Tables("Leave_Process").Clear()

            Catch ex As Exception

            End Try


            ' Only shift number '1' is read, for this person and the selected dates. The dates are
            ' formatted by M_Num.ConvertDate so they compare correctly in SQL.
            sqlStr = "SELECT WorkDay , No_ofShift  ,ShiftCode,TimeIN,TimeOut    FROM TAM_TimeDay Where   No_ofShift='1' and  WorkDay>='" & M_Num.ConvertDate(ccb1.Value.Date) & "' and WorkDay<='" & M_Num.ConvertDate(ccb2.Value.Date) & "' and  PersonID =" & dr1("Personid")
            da_Table.GetDataset(ds_Table, sqlStr, "Leave_Process", False)
            If ds_Table.Tables("Leave_Process").Rows.Count > 0 Then
                For Each drShift As DataRow In ds_Table.Tables("Leave_Process").Rows

                    ' The offset of WorkDay from the start date picks the target column, matching
                    ' the keys built in CrateTable.
                    Dim Date_Start As Date = drShift("WorkDay")
                    ' A day with no ShiftCode is left blank, even if scan records exist for it.
                    If (drShift("ShiftCode") & "") <> "" Then

                        Dim s_TimeIn As Date
                        Dim s_TimeOut As Date
                        ' Assigning a DBNull field to a Date throws, so the Catch turns a missing
                        ' time into Nothing (Date's zero value). The checks below test for that
                        ' value.
                        Try
                            s_TimeIn = drShift("TimeIN")
                        Catch ex As Exception
                            s_TimeIn = Nothing
                        End Try
                        Try
                            s_TimeOut = drShift("TimeOut")
                        Catch ex As Exception
                            s_TimeOut = Nothing
                        End Try

                        ' With no times at all, the cell simply shows the shift code and no scan
                        ' lookup is made.
                        If s_TimeIn = Nothing And s_TimeOut = Nothing Then
                            drEx(DayKey(Date_Start)) = drShift("ShiftCode") & ""
                        Else

                            ' With only one time known, a 4-hour window is built around it. For
                            ' example, TimeIn 08:00 with no TimeOut searches 08:00 to 12:00, and
                            ' TimeOut 17:00 alone searches 13:00 to 17:00.
                            If s_TimeIn = Nothing Or s_TimeOut = Nothing Then
                                If s_TimeIn = Nothing Then
                                    s_TimeIn = s_TimeOut.AddHours(-4)
                                End If
                                If s_TimeOut = Nothing Then
                                    s_TimeOut = s_TimeIn.AddHours(4)
                                End If

                            End If


                            'ต้องหาจากประวัติการแสกนนิ้ว
                            Try
                                ds_Table.Tables("TAP_TimeInOut").Clear()
                            Catch ex As Exception
                            End Try
                            ' Lists the distinct machine names for the employee's card, for scans
                            ' inside the shift window that are not marked deleted (StatusDel=0).
                            ' The names are joined with commas, for example "Gate1,Gate2".
                            sqlStr = "SELECT DISTINCT TAM_NameMachine.N_NameMachine  FROM   TAP_TimeInOut AS TAP_TimeInOut INNER JOIN  TAM_NameMachine AS TAM_NameMachine ON TAP_TimeInOut.AddMemo = TAM_NameMachine.N_MachineID Where TAP_TimeInOut.ID_Card ='" & dr1("PersonCardID") & "' and  (TAP_TimeInOut.DateInOut BETWEEN '" & ConvertDateTime(s_TimeIn) & "' AND '" & ConvertDateTime(s_TimeOut) & "') and TAP_TimeInOut.StatusDel=0 "
                            da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)
                            Dim sMachineName As String = ""
                            For Each drIO As DataRow In ds_Table.Tables("TAP_TimeInOut").Rows
                                If (drIO("N_NameMachine") & "") <> "" Then
                                    If sMachineName = "" Then
                                        sMachineName = (drIO("N_NameMachine") & "")
                                    Else
                                        sMachineName &= "," & (drIO("N_NameMachine") & "")
                                    End If
                                End If
                            Next
                            ' If no scan matched a named machine, the lookup retries with raw
                            ' machine numbers from the same scans. If that also finds nothing, the
                            ' cell falls back to the shift code.
                            If sMachineName = "" Then
                                Try
                                    ds_Table.Tables("TAP_TimeInOut").Clear()
                                Catch ex As Exception
                                End Try
                                sqlStr = "SELECT DISTINCT TAP_TimeInOut.MachineNo  FROM   TAP_TimeInOut  Where TAP_TimeInOut.ID_Card ='" & dr1("PersonCardID") & "' and  (TAP_TimeInOut.DateInOut BETWEEN '" & ConvertDateTime(s_TimeIn) & "' AND '" & ConvertDateTime(s_TimeOut) & "') and TAP_TimeInOut.StatusDel=0 "
                                da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut", False)

                                For Each drIO As DataRow In ds_Table.Tables("TAP_TimeInOut").Rows
                                    If (drIO("MachineNo") & "") <> "" Then
                                        If sMachineName = "" Then
                                            sMachineName = (drIO("MachineNo") & "")
                                        Else

                                            sMachineName &= "," & (drIO("MachineNo") & "")

                                        End If
                                    End If
                                Next

                                If sMachineName = "" Then
                                    drEx(DayKey(Date_Start)) = drShift("ShiftCode") & ""
                                Else
                                    drEx(DayKey(Date_Start)) = sMachineName
                                End If

                            Else
                                drEx(DayKey(Date_Start)) = sMachineName
                            End If

                        End If


                    End If


                Next


            End If

            ' The row is added even when the person has no shift rows, so every employee appears,
            ' possibly with all days blank.
            ds_Table.Tables("tmpExport").Rows.Add(drEx)

        Next
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Both dates start at today, so the default range is one day (column D1). The group captions
    ''' come from LoginTime labels, so the grid headers match the configured group names.
    ''' </summary>
    Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb1.Value = Now
        ccb2.Value = Now
        ckcomboEmp = False
        LoadTableMaster.TAM_Month(ds_Table)
        Load_DataSelect()
        grd_Detail.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grd_Detail.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        grd_Detail.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        grd_Detail.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        grd_Detail.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        grd_Detail.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6

    End Sub
    ''' <summary>
    ''' Example: with ccb1 on the 10th, a date on the 12th is 2 days later and gives "D3". The
    ''' result depends on ccb1's value at the time of the call, so CrateTable and Cal both key off
    ''' the same start date.
    ''' </summary>
    Private Function DayKey(ByVal d As Date) As String
        ' Day columns are numbered from the start date: D1 is ccb1, D2 the next day, and so on.
        Return "D" & ((d.Date - ccb1.Value.Date).Days + 1)
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Export is possible only after Show has built tmpExport. The export form gets a copy of
        ' the table plus the grid itself, so it has its own data and the current column layout.
        If ds_Table.Tables("tmpExport") Is Nothing Then Exit Sub
        Dim frmExp As New frmExportProcess
        frmExp.ds_.Tables.Add(ds_Table.Tables("tmpExport").Copy())
        frmExp.gdxExport = grd_Detail
        frmExp.Old_DaTA_ = "Export Excel"
        frmExp.New_DaTA_ = Me.Name

        frmExp.ShowDialog()
        frmExp.Dispose()

    End Sub
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' The grid is unbound first because Cal replaces the tmpExport table.
        grd_Detail.DataSource = Nothing
        ' Cal runs DoEvents, so the button is disabled to block a second run from starting inside
        ' the first.
        BtnShow.Enabled = False
        Try
            Cal()
        Finally
            BtnShow.Enabled = True
        End Try
        ' If Cal throws, the Finally re-enables the button but this line is skipped, so the grid
        ' stays unbound.
        grd_Detail.SetDataBinding(ds_Table, "tmpExport")
    End Sub
    ''' <summary>
    ''' Loads the lookup data for the filters: Rdb_IDEmp (person ID and code for the employee
    ''' combos), CM1 to CM6 (distinct group codes, each limited by LoginTime.L_Wh) and
    ''' TAM_SelectGroup for the group picker.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()

        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

            ' Only CM1 is bound at first. mcc_SelectGroup_CloseUp rebinds the start and end combos
            ' to another CMn table when the group changes.
            Call mccS_Cm1.SetDataBinding(ds_Table, "CM1")
            Call mccE_Cm1.SetDataBinding(ds_Table, "CM1")
            Try
                ds_Table.Tables("CM2").Clear()
            Catch ex As Exception

            End Try

        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
            Try
                ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

            End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
            Try
                ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

            End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
            Try
                ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

            End Try


        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
            Try
                ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

            End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

            LoadTableMaster.TAM_SelectGroup(ds_Table)
            Call mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Once called, closing any of these four combos selects the radio button for its filter,
    ''' through mcc_CloseUp.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmx As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' The sender's control name decides the filter: the group-code combos select rdb_Cm1 and
        ' the employee combos select rdb_IDEmp.
        Select Case cmx.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Choosing a group always selects the group filter. The start and end texts are cleared before
    ''' rebinding, so a code from the previous group is not carried into the new one.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            ' Value 101 binds the start and end combos to the Position table. Any other positive
            ' value n binds them to the CMn table loaded in Load_DataSelect.
            If mcc_SelectGroup.Value = 101 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                Call mccS_Cm1.SetDataBinding(ds_Table, "Position")
                Call mccE_Cm1.SetDataBinding(ds_Table, "Position")

            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                Call mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                Call mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Clicking any employee input binds the employee combos on first use and selects the employee
    ''' filter, so Load_person takes the employee branch.
    ''' </summary>
    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp() : rdb_IDEmp.Checked = True
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp() : rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' The combos are bound on the first click rather than at load. Later clicks skip the binding
    ''' because ckcomboEmp is already True.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If

    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp() : rdb_IDEmp.Checked = True

    End Sub
End Class
