' A Windows form that builds a per-employee, per-day time grid and hands it to an export form. On
' load, Load_DataSelect fills lookup tables in ds_Table and binds them to the filter combos, and
' setOptinClick wires the combos so that closing one selects its radio button. Button4 runs
' Process_, which queries the matching people and then, for each person, that person's TAM_TimeDay
' rows. It writes one row per person into the "Export" table of ds_Export, with one string column
' per date, and binds the grid to it. Button3 copies that table into frmExportProcess, so Process_
' has to run before an export has data.
Imports System.Data.SqlClient
Imports System.text
Imports System.Object
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.OleDb




Public Class frmExportMicro

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Holds every lookup and work table of the form under fixed names: Rdb_IDEmp, CM1 to CM6,
    ''' TAM_SelectGroup, PNT_Person and the per-person "ck" table.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Replaced by a new DataSet at the start of each Process_ run, so it only ever holds the
    ''' latest "Export" table.
    ''' </summary>
    Dim ds_Export As New DataSet
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim LabelTime() As String = New String(40) {}
    Dim InComeAutoTime() As String = New String(40) {}
    Dim i As Integer

    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Dim PgBar() As Long = New Long(2) {}
    ''' <summary>
    ''' Set once the employee combos are bound, so the employee list is bound on first click rather
    ''' than at form load; the Load handler resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    Public Sub LoadLang()

    End Sub
    Public Sub Load_DataSelect()
        Try
            ' The Clear is inside Try so that a table which does not exist yet, as on the first
            ' load, does not stop the method; each of the six group tables below follows the same
            ' pattern.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The two range combos start on CM1; mcc_SelectGroup_CloseUp later rebinds them to
        ' whichever CMn table the user picks, which is why CM2 to CM6 are loaded here but not
        ' bound.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Adds the TAM_SelectGroup table to ds_Table, and the group selector is then bound to it.
        LoadTableMaster.TAM_SelectGroup(ds_Table)

        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Closing any range combo checks the matching radio button, so the filter Process_ applies
    ''' follows the combo the user last touched.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf Me.rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf Me.rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf Me.rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp

        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Mcc = sender
        Select Case Mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Application.DoEvents lets pending UI messages run before the employee table is bound to both
    ''' combos; the flag makes later clicks do nothing.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' A selector value n rebinds both range combos to table "CM" &amp; n; for example, value 3
    ''' binds them to CM3. Their text and bindings are cleared first so codes from the previous
    ''' group do not stay shown.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Both date pickers default to today, so an unchanged run covers exactly one date column.
    ''' </summary>
    Private Sub frmExportMicro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False

        LoadLang()
        ' The only True flag passed is the thirteenth, and in tlbMenubar_ButtonClick tag 13 is the
        ' only tag with an action.
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

        ccb2.Value = Now
        ccb1.Value = Now
        Load_DataSelect()
        setOptinClick()

    End Sub
    Public Sub LoadData(ByVal ID As String)


    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick


        ' Tags 1 to 12 match but do nothing; only tag 13 closes the form.
        Select Case e.Button.Tag()
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
            Case Else

        End Select
    End Sub
    Private Sub frmExportMicro_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Answering No leaves the grid and ds_Export as they were.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Process_()
    End Sub

    Public Sub Process_()
        Dim connSql As New connExecute("")
        Dim drPerson As DataRow

        Dim SQLProcess As String

        Dim dateEnd, dateStart As DateTime
        Dim dayInFix As Double
        Dim cc As Integer
        Dim dr2 As DataRow
        Dim InComeAutoD(10) As Double
        Dim colName As String
        Dim PgBar(2) As Long
        M_Num.ckTE()
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        ' The grid is unbound before its columns are rebuilt for the new date range.
        gexTime.DataBindings.Clear()
        gexTime.DataSource = Nothing

        dateStart = ccb1.Value.Date
        dateEnd = ccb2.Value.Date


        ds_Export = New DataSet
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        Dim Where As String
        ' Each checked radio button overwrites Where. All gives no extra filter. A group range
        ' compares PNM_Cmbn.Cmbn Code against the cmCode values of the two combos, with single
        ' quotes doubled. For example, group 2 with codes A01 and A05 gives " and
        ' (PNM_Cmb2.Cmb2Code between 'A01' and 'A05') ", and equal codes give an equality test
        ' instead.
        If rdb_All.Checked = True Then Where = ""
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    Where = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    Where = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then

            ' The employee range uses the trimmed combo texts as PersonCode bounds, again with
            ' single quotes doubled.
            Where = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim((mccE_Emp.Text & "")), "'", "''") & "') "

        End If

        SQLProcess = ""

        ' The salary-type filter applies only when exactly one box is checked: CKMD1 alone selects
        ' 'D', CKMD2 alone selects 'M', and both or neither add no filter.
        If CKMD1.Checked <> CKMD2.Checked Then

            If CKMD1.Checked = True Then
                SQLProcess = "  and PNT_Person.TypeProcessSalary='D'  "

            End If
            If CKMD2.Checked = True Then
                SQLProcess = "  and PNT_Person.TypeProcessSalary='M'  "

            End If

        End If

        sqlStr = LoginTime.sqlPersonName & "  ,PNT_Person.TypeProcessSalary   , PRM_CostCenter.CostCenterNameT " & LoginTime.sqlForm
        ' The inner join to PRT_DataPay leaves out people with no pay record. The left join to
        ' PRM_CostCenter keeps them when no cost center matches, and the & "" used later turns the
        ' null name into an empty string.
        sqlStr &= "   INNER JOIN  PRT_DataPay ON PNT_Person.PersonID = PRT_DataPay.PersonID LEFT OUTER JOIN   PRM_CostCenter ON PRT_DataPay.CostCenterID = PRM_CostCenter.CostCenterID  "
        sqlStr = sqlStr & LoginTime.L_Wh & " " & Where & SQLProcess & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        XtraProgressBar1.BarValue = 0
        ' The total row count is the denominator for the progress percentage.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True


        ' Keeps the first five grid columns and removes the date columns left from the previous
        ' run. It removes from the last index down, so the remaining indexes stay valid.
        cc = gexTime.Tables(0).Columns.Count
        While cc > 5
            Try
                gexTime.Tables(0).Columns.RemoveAt(cc - 1)
            Catch ex As Exception

            End Try
            cc = cc - 1
        End While

        Try
            ds_Export.Tables("Export").Clear()
        Catch ex As Exception

        End Try

        Try
            Dim tb As New DataTable
            tb.Clear()

            tb.TableName = "Export"
            tb.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            tb.Columns.Add(New DataColumn("Name", GetType(String)))
            tb.Columns.Add(New DataColumn("CM1", GetType(String)))
            tb.Columns.Add(New DataColumn("CM2", GetType(String)))
            tb.Columns.Add(New DataColumn("Grp", GetType(String)))
            ' Adds one string column per day, including both ends, named "D" plus the yyyy_MM_dd
            ' date; a three-day range adds three columns. If the start date is after the end date,
            ' no date columns are made and each row carries only the five fixed fields.
            While dateStart <= dateEnd
                sqlStr = "D" & Format(dateStart, "yyyy_MM_dd")
                tb.Columns.Add(New DataColumn(sqlStr, GetType(String)))
                Try
                    ' Reading Columns(sqlStr) throws when the grid lacks that column, so the Catch
                    ' block is where a missing date column is added, bound to the table column of
                    ' the same name and styled as read-only.
                    If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add(sqlStr)
                    gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                    gexTime.Tables(0).Columns(sqlStr).AllowSort = False

                    gexTime.Tables(0).Columns(sqlStr).Caption = "" & Format(dateStart, "MM/dd/yyyy")
                    gexTime.Tables(0).Columns(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit
                    gexTime.Tables(0).Columns(sqlStr).Width = 70
                    gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
                    gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

                End Try
                dateStart = dateStart.AddDays(1)
            End While

            ds_Export.Tables.Add(tb)
        Catch ex As Exception

        End Try

        For Each drPerson In ds_Table.Tables("PNT_Person").Rows


            If drPerson("TypeProcessSalary") = "D" Then
                dayInFix = LoginTime.HP_D
            Else
                dayInFix = LoginTime.HP_M
            End If
            PgBar(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The percentage is rows done over total rows; for example, 3 of 12 people gives
                ' 25. The bar only moves while it is below BarMax.
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = drPerson("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If


            dateStart = ccb1.Value.Date
            dateEnd = ccb2.Value.Date
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT  WorkDay, OTH1, OTH2, OTH3, OTH4, OTH5, OTH6, " & _
                                  "C_DayH_D, C_DayInc_D, C_DayInc_S, C_DayAbs_D, C_DayAbs_S, Ck_Day_Dec, " & _
                                  "BaseHPD  From TAM_TimeDay "
            ' Loads only this person's TAM_TimeDay rows inside the chosen dates into "ck", which
            ' is cleared first so the rows of the previous person do not remain.
            sqlStr &= "   Where Personid=" & drPerson("Personid") & " and  (WorkDay between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "')  "

            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
            dr2 = ds_Export.Tables("Export").NewRow()

            dr2("PersonCode") = drPerson("PersonCode") & ""
            dr2("Name") = drPerson("NName") & ""
            dr2("CM1") = drPerson("Cmb1NameT") & ""
            dr2("CM2") = drPerson("Cmb2NameT") & ""
            dr2("Grp") = drPerson("CostCenterNameT") & ""
            With New DataView(ds_Table.Tables("ck"))
                While dateStart <= dateEnd

                    colName = "D" & Format(dateStart, "yyyy_MM_dd")
                    ' The filter narrows the view to the day being filled, and only the first
                    ' matching row is read.
                    .RowFilter = " WorkDay = '" & ConvertDateF(dateStart) & "' "
                    dayInFix = 0

                    If .Count > 0 Then



                        ' The cell is C_DayInc_D plus OTH1 to OTH6, divided by 60 and formatted
                        ' with two decimals; Val turns empty values into 0. For example, 480 plus
                        ' 90 gives 570, which shows as "9.50". A day with no row shows "0.00".
                        dayInFix = Val(.Item(0).Item("C_DayInc_D") & "")
                        dayInFix += Val(.Item(0).Item("OTH1") & "")
                        dayInFix += Val(.Item(0).Item("OTH2") & "")
                        dayInFix += Val(.Item(0).Item("OTH3") & "")
                        dayInFix += Val(.Item(0).Item("OTH4") & "")
                        dayInFix += Val(.Item(0).Item("OTH5") & "")
                        dayInFix += Val(.Item(0).Item("OTH6") & "")
                        dr2(colName) = Format((dayInFix / 60), "0.00") & ""
                    Else
                        dr2(colName) = "0.00"
                    End If
                    dateStart = dateStart.AddDays(1)
                End While
                ds_Export.Tables("Export").Rows.Add(dr2)
                ' DoEvents after each person lets the progress bar repaint while the loop is still
                ' running.
                Application.DoEvents()
            End With


        Next

        xgp1.Visible = False
        xgp2.Visible = False
        ' The grid is bound only after all rows exist, to the five fixed columns plus the date
        ' columns added above.
        gexTime.SetDataBinding(ds_Export, "Export")

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            Dim fExp As New frmExportProcess
            ' Before Process_ has run, ds_Export has no "Export" table, so Copy fails and the
            ' error goes to the warning box. Otherwise the export form gets its own copy of the
            ' table, together with the grid.
            fExp.ds_.Tables.Add(ds_Export.Tables("Export").Copy())
            fExp.gdxExport = gexTime
            fExp.ShowDialog()
            fExp.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub mcc_SelectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.Click

    End Sub

    Private Sub mcc_SelectGroup_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.ContextMenuChanged

    End Sub


    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Dim V1, V2, V3 As Double

End Class
