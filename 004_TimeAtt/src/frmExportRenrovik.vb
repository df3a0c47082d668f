' Builds an attendance summary grid for a date range and for a set of people chosen by group code
' range, employee code range or everyone, optionally narrowed to salary type D or M. On load,
' lookup tables are filled into ds_Table and bound to the filter combos. Button4 runs Process_,
' which queries the people and then each person's TAM_TimeDay rows. For each person it adds a main
' row of daily work fractions and period totals, then an OT row of daily overtime, and ends with
' one Total row in ds_Export's "Export" table, which gexTime displays. Button3 hands a copy of
' that table to frmExportProcess, so Process_ must have run first.
Imports System.Data.OleDb
Public Class frmExportRenrovik
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared store for the combo lookup tables (Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup) and for
    ''' the per-run PNT_Person and ck query results, all filled through da_Table.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Replaced by a new DataSet on every Process_ run; holds only the "Export" table that gexTime
    ''' binds to and that Button3 copies.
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
    Private LabelTime() As String = New String(40) {}, InComeAutoTime() As String = New String(40) {}
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    ''' <summary>
    ''' ckcomboEmp records whether the employee combos have already been bound, so SetEmp binds them
    ''' only once per form load.
    ''' </summary>
    Private PgBar(2) As Long, ckcomboEmp As Boolean
    Private V1 As Double = 0, V2 As Double = 0, V3 As Double = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub LoadLang()

    End Sub
    ''' <summary>
    ''' Reloads every lookup table used by the filter combos. Each table is cleared first so a
    ''' repeat call refills it rather than appending. Only the CM1 table is bound to the group range
    ''' combos here; mcc_SelectGroup_CloseUp rebinds them to another CMn table later.
    ''' </summary>
    Sub Load_DataSelect()
        ' On the first call the table does not exist yet, so Clear throws and the empty Catch lets
        ' loading go on.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try


        ' Person IDs and codes for the employee range combos; the rows are loaded now but bound
        ' only when SetEmp first runs.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
                    LoginTime.sqlForm & LoginTime.L_Wh & _
                    "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "

        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The start and end group combos share one table, so both offer the same codes.
        Me.mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        Me.mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Fills TAM_SelectGroup, whose numeric Value picks which CMn table the group range combos
        ' show.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Wires the option buttons to rdb_Click and the range combos to mcc_CloseUp, so picking a
    ''' value in a range combo also selects the matching filter option.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf Me.rdb_Click

        AddHandler rdb_Cm1.Click, AddressOf Me.rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf Me.rdb_Click

        AddHandler Me.mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler Me.mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp

        AddHandler Me.mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler Me.mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Chooses the option to check from the sender's control name, so a renamed combo would no
    ''' longer switch the filter option.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim obj As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case obj.Name
            Case "mccE_Cm1", "mccS_Cm1"
                Me.rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                Me.rdb_IDEmp.Checked = True
        End Select

    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Binds both employee combos the first time either is clicked, not at load. DoEvents lets the
    ''' pending UI work finish before the binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Switching the group always selects the group range option. A positive Value N clears both
    ''' range combos and rebinds them to table "CM" &amp; N; for example, Value 3 binds them to CM3,
    ''' which Load_DataSelect filled.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        ' A blank group text exits above; a value of zero or less leaves the current binding
        ' unchanged.
        If mcc_SelectGroup.Value > 0 Then
            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""
            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Resets the lazy employee binding flag, sets both range dates to the current date, loads the
    ''' lookup data and wires the handlers.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadLang()
        SetToolsBar(Me.tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        ccb2.Value = Now
        ccb1.Value = Now

        ' Load_DataSelect must run before setOptinClick and before any combo is opened, because
        ' the bindings point at tables it creates.
        Load_DataSelect()
        setOptinClick()

        ' Column captions Cm1 to Cm6 take the group level labels held in LoginTime, so the grid
        ' headings match the filter combos.
        gexTime.Tables(0).Columns.Item("Cm1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns.Item("Cm2").Caption = LoginTime.L_Cmb2
        gexTime.Tables(0).Columns.Item("Cm3").Caption = LoginTime.L_Cmb3
        gexTime.Tables(0).Columns.Item("Cm4").Caption = LoginTime.L_Cmb4
        gexTime.Tables(0).Columns.Item("Cm5").Caption = LoginTime.L_Cmb5
        gexTime.Tables(0).Columns.Item("Cm6").Caption = LoginTime.L_Cmb6

    End Sub

    Public Sub LoadData(ByVal ID As String)

    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                                        Handles tlbMenubar.ButtonClick
        ' Only the button tagged 13 does anything; it closes the form. Tags 1 to 12 are matched
        ' but have no action.
        Select Case e.Button.Tag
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
        End Select

    End Sub

    ''' <summary>
    ''' Resets the main window's title text when this form closes.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Asks for confirmation first. The button is disabled while Process_ runs, and the Finally
    ''' block re-enables it even if processing throws.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
            Exit Sub
        End If
        Button4.Enabled = False
        Try
            Process_()
        Finally
            Button4.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The work runs in three stages: build the person filter and query, rebuild the Export table
    ''' and matching grid columns, then loop over people adding two rows each plus a final Total
    ''' row. The date range is read again from ccb1 and ccb2 at each stage, so both pickers must not
    ''' change during the run.
    ''' </summary>
    Sub Process_()

        Dim H_Day_P As Double
        Dim i As Integer
        Dim SumT(10) As Double
        Dim cnExecute As New connExecute("")
        Dim rowTime As Integer
        Dim ckTypeD_M As String
        Dim PgBar(2) As Long

        ckTE()
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        ' Unbinds the grid before its columns and data source are rebuilt, so it does not show the
        ' old table while the new one is built.
        gexTime.DataBindings.Clear()
        gexTime.DataSource = Nothing

        Dim strSQL As String
        Dim DayWorkTime As Double

        Dim tDateStart, tDateEnd As Date

        tDateStart = ccb1.Value.Date
        tDateEnd = ccb2.Value.Date


        ' A fresh DataSet each run means the old Export table is discarded rather than cleared.
        ds_Export = New DataSet
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try
        ' The filter options are exclusive, so at most one of these branches sets strSQL, which is
        ' appended after LoginTime.L_Wh as an extra "and" clause.
        If rdb_All.Checked = True Then
            strSQL = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Me.mcc_SelectGroup.Value > 0 Then
                ' The same code in both combos gives an equality test; otherwise a between range
                ' on the CmbNCode column of the chosen group N. The codes come from each combo's
                ' cmCode cell, with single quotes doubled.
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    strSQL = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(DirectCast(Me.mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    strSQL = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(DirectCast(Me.mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(DirectCast(Me.mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If

        End If
        If rdb_IDEmp.Checked = True Then
            ' Filters by person code from the two employee combos' texts, trimmed and with quotes
            ' doubled; the range is inclusive at both ends.
            strSQL = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ckTypeD_M = ""
        ' The salary type filter applies only when exactly one of CKMD1 or CKMD2 is checked; with
        ' both or neither checked, both types are included.
        If CKMD1.Checked <> CKMD2.Checked Then
            If CKMD1.Checked Then
                ckTypeD_M = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CKMD2.Checked Then
                ckTypeD_M = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        ' The person query adds salary type, start and pass dates to the shared person column
        ' list, then the filter clauses, ordered by person code so the row numbers follow code
        ' order.
        sqlStr = LoginTime.sqlPersonName & _
          "  ,PNT_Person.TypeProcessSalary   ,PNT_Person.StartDate, PNT_Person.PassDate " & _
          LoginTime.sqlForm & LoginTime.L_Wh & " " & strSQL & _
        ckTypeD_M & _
          "  Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        XtraProgressBar1.BarValue = 0
        ' PgBar(0) holds the person count and is the divisor for the progress percentage.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        ' Removes every grid column from index 13 up, keeping the first 13 fixed columns, and
        ' works from the end so the indexes stay valid. For example, with 20 columns it removes
        ' indexes 19 down to 13; with 13 or fewer it removes nothing.
        For i = gexTime.Tables(0).Columns.Count To 14 Step -1
            Try
                gexTime.Tables(0).Columns.RemoveAt(i - 1)
            Catch ex2 As Exception
            End Try
        Next

        Try
            ds_Export.Tables("Export").Clear()
        Catch ex3 As Exception

        End Try
        Dim tblDayTT As DataTable
        Try


            ' The Export table starts with fixed text columns, then one Double column per day,
            ' then T40 to T58. The names must match the gexTime DataMember keys for the cells to
            ' show.
            tblDayTT = New DataTable
            tblDayTT.Clear()
            tblDayTT.TableName = "Export"
            tblDayTT.Columns.Add(New DataColumn("No", GetType(Integer)))
            tblDayTT.Columns.Add(New DataColumn("StartDate", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("PassDate", GetType(String)))


            tblDayTT.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("Name", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("CM1", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("CM2", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("CM3", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("CM4", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("CM5", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("CM6", GetType(String)))
            tblDayTT.Columns.Add(New DataColumn("PositionNameT", GetType(String)))

            tblDayTT.Columns.Add(New DataColumn("Type", GetType(String)))

            ' Adds one column per day, inclusive of both ends, keyed "D" plus the date as
            ' year_month_day with underscores; the same key is rebuilt in the person loops to
            ' address the cells.
            Do Until tDateStart > tDateEnd
                sqlStr = "D" & Format(tDateStart, "yyyy_MM_dd")
                tblDayTT.Columns.Add(New DataColumn(sqlStr, GetType(Double)))

                Try
                    ' Reading Item with a missing key throws, so the Catch block is the path that
                    ' creates and styles the grid column. A column that already exists is left as
                    ' it is.
                    If gexTime.Tables(0).Columns.Item(sqlStr).Key <> sqlStr Then

                    End If
                Catch ex As Exception


                    gexTime.Tables(0).Columns.Add(sqlStr)
                    gexTime.Tables(0).Columns.Item(sqlStr).DataMember = sqlStr
                    gexTime.Tables(0).Columns.Item(sqlStr).AllowSort = False

                    gexTime.Tables(0).Columns.Item(sqlStr).Caption = "วันที่ " & Format(tDateStart, "dd/MM/yyyy")

                    gexTime.Tables(0).Columns.Item(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit

                    gexTime.Tables(0).Columns.Item(sqlStr).Width = 50

                    gexTime.Tables(0).Columns.Item(sqlStr).CellStyle.BackColor = Color.LavenderBlush
                    gexTime.Tables(0).Columns.Item(sqlStr).CellStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center

                End Try

                tDateStart = tDateStart.AddDays(1)
            Loop

            ' Columns T40 to T58 hold per-person period totals; they are created the same way as
            ' the day columns but wider.
            For i = 40 To 58
                sqlStr = "T" & i
                tblDayTT.Columns.Add(New DataColumn(sqlStr, GetType(Double)))
                Try
                    If gexTime.Tables(0).Columns.Item(sqlStr).Key <> sqlStr Then
                    End If
                Catch ex4 As Exception


                    gexTime.Tables(0).Columns.Add(sqlStr)
                    gexTime.Tables(0).Columns.Item(sqlStr).DataMember = sqlStr
                    gexTime.Tables(0).Columns.Item(sqlStr).AllowSort = False
                    gexTime.Tables(0).Columns.Item(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit
                    gexTime.Tables(0).Columns.Item(sqlStr).Width = 80
                    gexTime.Tables(0).Columns.Item(sqlStr).CellStyle.BackColor = Color.LavenderBlush
                    gexTime.Tables(0).Columns.Item(sqlStr).CellStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
                End Try

            Next
            ' Captions are set by key, so this relies on the loop above having made every column
            ' from T40 to T58.
            gexTime.Tables(0).Columns.Item("T40").Caption = "รวมวันทำงาน"
            gexTime.Tables(0).Columns.Item("T41").Caption = "รวมวันมาทำงานจริง"
            gexTime.Tables(0).Columns.Item("T42").Caption = "ลาหักเงิน"
            gexTime.Tables(0).Columns.Item("T43").Caption = "ลาไม่หักเงิน"
            gexTime.Tables(0).Columns.Item("T44").Caption = "ขาดงาน"
            gexTime.Tables(0).Columns.Item("T45").Caption = "ค่ากะ"
            gexTime.Tables(0).Columns.Item("T46").Caption = LoginTime.Name_Special3
            gexTime.Tables(0).Columns.Item("T47").Caption = LoginTime.Name_Special2
            gexTime.Tables(0).Columns.Item("T48").Caption = "ค่าข้าวโอที"
            gexTime.Tables(0).Columns.Item("T49").Caption = "OT " & LoginTime.OT1
            gexTime.Tables(0).Columns.Item("T50").Caption = "OT " & LoginTime.OT2
            gexTime.Tables(0).Columns.Item("T51").Caption = "OT " & LoginTime.OT3
            gexTime.Tables(0).Columns.Item("T52").Caption = "OT " & LoginTime.OT4
            gexTime.Tables(0).Columns.Item("T53").Caption = "OT " & LoginTime.OT5
            gexTime.Tables(0).Columns.Item("T54").Caption = LoginTime.Name_Special3
            gexTime.Tables(0).Columns.Item("T55").Caption = "ค่าข้าว"
            gexTime.Tables(0).Columns.Item("T56").Caption = "เบี้ยขยัน"
            gexTime.Tables(0).Columns.Item("T57").Caption = "ค่าเช่าบ้าน"
            gexTime.Tables(0).Columns.Item("T58").Caption = "ค่ากะ"

            ds_Export.Tables.Add(tblDayTT)

        Catch ex As Exception

        End Try

        ' Running grand totals over all main person rows, written to the Total row after the loop.
        Dim T40, T41, T42, T43, T44, T45, T46, T47, T48, T49, T50, T51, T52, T53, T54, T55, T56, T57, T58 As Double
        T40 = 0
        T41 = 0
        T42 = 0
        T43 = 0
        T44 = 0
        T45 = 0
        T46 = 0
        T47 = 0
        T48 = 0
        T49 = 0
        T50 = 0
        T51 = 0
        T52 = 0
        T53 = 0
        T54 = 0
        T55 = 0
        T56 = 0
        T57 = 0
        T58 = 0
        rowTime = 0
        Dim tblDay As DataRow

        ' Each person yields a main row holding the day fractions and the T columns, then an OT
        ' row holding only daily overtime hours.
        For Each row As Data.DataRow In ds_Table.Tables("PNT_Person").Rows
            rowTime += 1
            ' H_Day_P is the divisor that turns deduction values into fractions of a day, and it
            ' differs between daily (D) and other salary types.
            If row("TypeProcessSalary") = "D" Then
                H_Day_P = LoginTime.HP_D
            Else
                H_Day_P = LoginTime.HP_M
            End If


            PgBar(1) += 1

            ' Percentage of people done; for example, the 3rd of 12 people gives Int(3 / 12 * 100)
            ' = 25. Updates stop once the bar reaches BarMax.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = row("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)

            End If
            tDateStart = ccb1.Value.Date
            tDateEnd = ccb2.Value.Date
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex3 As Exception
            End Try
            ' Loads only this person's TAM_TimeDay rows whose WorkDay lies within the selected
            ' range; the ck table is cleared first so earlier people's rows do not remain.
            sqlStr = " SELECT * From TAM_TimeDay "
            sqlStr &= "   Where Personid=" & row("Personid") & " and  (WorkDay between '" & ConvertDate(Me.ccb1.Value.Date) & "' and '" & ConvertDate(Me.ccb2.Value.Date) & "')  "
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


            ' The main row is created from the Export table so it carries every day and total
            ' column; cells left unset stay DBNull and show blank.
            tblDay = ds_Export.Tables("Export").NewRow()
            tblDay("No") = rowTime

            tblDay("PersonCode") = row("PersonCode") & ""
            tblDay("Name") = row("NName") & ""

            tblDay("CM1") = row("Cmb1NameT") & ""
            tblDay("CM2") = row("Cmb2NameT") & ""
            tblDay("CM3") = row("Cmb3NameT") & ""
            tblDay("CM4") = row("Cmb4NameT") & ""
            tblDay("CM5") = row("Cmb5NameT") & ""
            tblDay("CM6") = row("Cmb6NameT") & ""
            tblDay("PositionNameT") = row("PositionNameT") & ""

            Dim dateStart As Date = CDate(row("StartDate"))
            tblDay("StartDate") = dateStart.Date.ToString("dd/MM/yyyy", CITH)

            dateStart = CDate(row("PassDate"))
            tblDay("PassDate") = dateStart.Date.ToString("dd/MM/yyyy", CITH)


            ' One DataView is re-filtered for each day so each date is looked up in memory instead
            ' of by a new query.
            Dim DRead As Object = New DataView(ds_Table.Tables("ck"))
            Dim Dectime As Double = 0
            Dim SumHoliday As Double = 0
            Dim NoDayAbs As Double = 0
            Dim NoDayLeave As Double = 0
            Dim NoLeaveD As Double = 0
            Dim NoDayPrice As Double = 0
            Dim noCoin As Double = 0
            Dim NoDayFoodPrice1 As Double = 0
            Dim NoDayFoodPriceD As Double = 0
            Dim OTTotal1 As Double = 0
            Dim OTTotal15 As Double = 0
            Dim OTTotal2 As Double = 0
            Dim OTTotal3 As Double = 0
            Dim OTTotal4 As Double = 0
            Dim Coin As Double = 0
            Dim FoodPrice1 As Double = 0
            Dim DiligentT As Double = 0
            Dim HouseT As Double = 0
            Dim MonthWages As Double = 0
            Dim strKeyDay As String

            ' Walks every date in the range. Dates with no TAM_TimeDay row add nothing, and only
            ' the first row for a date is read.
            Do Until tDateStart > tDateEnd
                strKeyDay = "D" & Format(tDateStart, "yyyy_MM_dd")

                ' The filter uses ConvertDateF, while the SQL above uses ConvertDate, so the two
                ' formats must each match how WorkDay is compared in their context.
                DRead.RowFilter = " WorkDay = '" & ConvertDateF(tDateStart) & "' "

                If DRead.Count > 0 Then
                    DayWorkTime = 0
                    ' DayWorkTime is reset for each found day, so holiday days (H, HD) add nothing
                    ' to Dectime and are counted separately in SumHoliday.
                    Select Case DRead(0)("TypeOT")
                        Case "N"
                            ' The fraction worked equals 1 minus the summed deductions divided by
                            ' H_Day_P. For example, with H_Day_P 480 and deductions of 60, 30, 30
                            ' and 0, the result is 1 - 120 / 480 = 0.75. Results below zero are
                            ' raised to 0.
                            DayWorkTime = 1 - (Val(DRead(0)("C_DayAbs_D") & "") + Val(DRead(0)("TLeaveD") & "") + Val(DRead(0)("Late_TimeIn") & "") + Val(DRead(0)("Beforce_TimeOut") & "")) / H_Day_P
                            If DayWorkTime < 0 Then
                                DayWorkTime = 0
                            End If
                            ' A zero-work day leaves the cell blank rather than showing 0.
                            If DayWorkTime > 0 Then
                                tblDay(strKeyDay) = Format(DayWorkTime, CkDigi)
                            End If
                        Case "H"
                            ' An H day counts toward SumHoliday only for people whose salary type
                            ' is not D; an HD day counts for everyone.
                            If row("TypeProcessSalary") = "D" Then
                            Else
                                SumHoliday += 1
                            End If
                        Case "HD"
                            SumHoliday += 1
                    End Select


                    ' Deduction fields are summed in raw units here and divided by H_Day_P only
                    ' when the totals are written.
                    Dectime += DayWorkTime
                    NoDayAbs += Val(DRead(0)("TLeaveD") & "")
                    NoDayLeave += Val(DRead(0)("TLeaveI") & "")



                    NoLeaveD += Val(DRead(0)("C_DayAbs_D") & "")
                    ' Only days with a positive Day_Wages count: T45 gets the number of such days
                    ' and T58 their summed amount. Special4 feeds T46 and T54 the same way.
                    If Val(DRead(0)("Day_Wages") & "") > 0 Then
                        NoDayPrice += 1
                        MonthWages += Val(DRead(0)("Day_Wages") & "")
                    End If

                    If Val(DRead(0)("Special4") & "") > 0 Then
                        noCoin += 1
                        Coin += Val(DRead(0)("Special4") & "")
                    End If
                    If Val(DRead(0)("Special3") & "") > 0 Then
                        NoDayFoodPrice1 += 1
                        FoodPrice1 += Val(DRead(0)("Special3") & "")
                    End If

                    ' Both Special3 and Day_Food add into FoodPrice1, so T55 is the combined
                    ' amount while T47 and T48 count their days separately.
                    If Val(DRead(0)("Day_Food") & "") > 0 Then
                        NoDayFoodPriceD += 1
                        FoodPrice1 += Val(DRead(0)("Day_Food") & "")
                    End If

                    If Val(DRead(0)("OTH1") & "") > 0 Then
                        OTTotal1 += Val(DRead(0)("OTH1") & "")
                    End If
                    If Val(DRead(0)("OTH2") & "") > 0 Then
                        OTTotal15 += Val(DRead(0)("OTH2") & "")
                    End If
                    If Val(DRead(0)("OTH3") & "") > 0 Then
                        OTTotal2 += Val(DRead(0)("OTH3") & "")
                    End If
                    If Val(DRead(0)("OTH4") & "") > 0 Then
                        OTTotal3 += Val(DRead(0)("OTH4") & "")
                    End If
                    If Val(DRead(0)("OTH5") & "") > 0 Then
                        OTTotal4 += Val(DRead(0)("OTH5") & "")
                    End If

                End If
                tDateStart = tDateStart.AddDays(1)
            Loop

            ' Each total is written only when positive, so zero totals stay blank and read back as
            ' 0 through Val below.
            If Val((Dectime) & "") > 0 Then
                tblDay("T40") = Format(Dectime, CkDigi)
            End If
            If Val((Dectime) & "") + Val((SumHoliday) & "") > 0 Then
                tblDay("T41") = Format(Dectime + SumHoliday, CkDigi)
            End If
            If Val((NoDayAbs) & "") > 0 Then
                ' Converts summed deduction units to days; for example, a total of 960 with
                ' H_Day_P 480 gives 2.
                tblDay("T42") = Format(NoDayAbs / H_Day_P, CkDigi)
            End If
            If Val((NoDayLeave) & "") > 0 Then
                tblDay("T43") = Format(NoDayLeave / H_Day_P, CkDigi)
            End If

            If Val((NoLeaveD) & "") > 0 Then
                tblDay("T44") = Format(NoLeaveD / H_Day_P, CkDigi)
            End If
            If Val((NoDayPrice) & "") > 0 Then
                tblDay("T45") = NoDayPrice
            End If
            If Val((noCoin) & "") > 0 Then
                tblDay("T46") = noCoin
            End If

            If Val((NoDayFoodPrice1) & "") > 0 Then
                tblDay("T47") = NoDayFoodPrice1
            End If
            If Val((NoDayFoodPriceD) & "") > 0 Then
                tblDay("T48") = NoDayFoodPriceD
            End If
            If Val((OTTotal1) & "") > 0 Then
                ' The OT fields are divided by 60, so a total of 90 becomes 1.5, formatted with
                ' CkDigi.
                tblDay("T49") = Format(OTTotal1 / 60, CkDigi)
            End If
            If Val((OTTotal15) & "") > 0 Then
                tblDay("T50") = Format(OTTotal15 / 60, CkDigi)
            End If

            If Val((OTTotal2) & "") > 0 Then
                tblDay("T51") = Format(OTTotal2 / 60, CkDigi)
            End If
            If Val((OTTotal3) & "") > 0 Then
                tblDay("T52") = Format(OTTotal3 / 60, CkDigi)
            End If
            If Val((OTTotal4) & "") > 0 Then
                tblDay("T53") = Format(OTTotal4 / 60, CkDigi)
            End If

            If Val((Coin) & "") > 0 Then
                tblDay("T54") = Coin
            End If
            If Val((FoodPrice1) & "") > 0 Then
                tblDay("T55") = FoodPrice1
            End If
            If Val((MonthWages) & "") > 0 Then
                tblDay("T58") = MonthWages
            End If

            ' Grand totals read back the formatted cell values, so they add the rounded figures;
            ' blank cells contribute 0 through Val.
            T40 += (Val(tblDay("T40") & ""))
            T41 += (Val(tblDay("T41") & ""))
            T42 += (Val(tblDay("T42") & ""))
            T43 += (Val(tblDay("T43") & ""))
            T44 += (Val(tblDay("T44") & ""))
            T45 += (Val(tblDay("T45") & ""))
            T46 += (Val(tblDay("T46") & ""))
            T47 += (Val(tblDay("T47") & ""))
            T48 += (Val(tblDay("T48") & ""))
            T49 += (Val(tblDay("T49") & ""))
            T50 += (Val(tblDay("T50") & ""))
            T51 += (Val(tblDay("T51") & ""))
            T52 += (Val(tblDay("T52") & ""))
            T53 += (Val(tblDay("T53") & ""))
            T54 += (Val(tblDay("T54") & ""))
            T55 += (Val(tblDay("T55") & ""))
            T56 += (Val(tblDay("T56") & ""))
            T57 += (Val(tblDay("T57") & ""))
            T58 += (Val(tblDay("T58") & ""))


            ds_Export.Tables("Export").Rows.Add(tblDay)


            ' The OT row has no person fields, only Type "OT" and per-day overtime, so it sits
            ' directly under its person's main row.
            tblDay = ds_Export.Tables("Export").NewRow()
            tblDay("Type") = "OT"
            tDateStart = ccb1.Value.Date
            tDateEnd = ccb2.Value.Date


            Do Until tDateStart > tDateEnd
                strKeyDay = "D" & Format(tDateStart, "yyyy_MM_dd")

                DRead.RowFilter = " WorkDay = '" & ConvertDateF(tDateStart) & "' "

                If DRead.Count > 0 Then
                    ' Daily overtime adds OTH1 to OTH6 and divides by 60; unlike the period totals
                    ' above, this sum also includes OTH6.
                    DayWorkTime = ((Val(DRead(0)("OTH1") & "") + Val(DRead(0)("OTH2") & "") + Val(DRead(0)("OTH3") & "") + Val(DRead(0)("OTH4") & "") + Val(DRead(0)("OTH5") & "") + Val(DRead(0)("OTH6") & ""))) / 60
                    If DayWorkTime > 0 Then
                        tblDay(strKeyDay) = Format(DayWorkTime, CkDigi)
                    End If
                End If
                tDateStart = tDateStart.AddDays(1)
            Loop


            ds_Export.Tables("Export").Rows.Add(tblDay)

            ' Lets the form repaint and the progress bar update between people.
            Application.DoEvents()
        Next
        ' The single Total row holds the grand totals gathered from the main rows, each written
        ' only when positive.
        tblDay = ds_Export.Tables("Export").NewRow()
        tblDay("Type") = "Total"
        If Val(T40 & "") > 0 Then tblDay("T40") = T40
        If Val(T41 & "") > 0 Then tblDay("T41") = T41
        If Val(T42 & "") > 0 Then tblDay("T42") = T42
        If Val(T43 & "") > 0 Then tblDay("T43") = T43
        If Val(T44 & "") > 0 Then tblDay("T44") = T44
        If Val(T45 & "") > 0 Then tblDay("T45") = T45
        If Val(T46 & "") > 0 Then tblDay("T46") = T46
        If Val(T47 & "") > 0 Then tblDay("T47") = T47
        If Val(T48 & "") > 0 Then tblDay("T48") = T48
        If Val(T49 & "") > 0 Then tblDay("T49") = T49
        If Val(T50 & "") > 0 Then tblDay("T50") = T50
        If Val(T51 & "") > 0 Then tblDay("T51") = T51
        If Val(T52 & "") > 0 Then tblDay("T52") = T52
        If Val(T53 & "") > 0 Then tblDay("T53") = T53
        If Val(T54 & "") > 0 Then tblDay("T54") = T54
        If Val(T55 & "") > 0 Then tblDay("T55") = T55
        If Val(T58 & "") > 0 Then tblDay("T58") = T58
        ds_Export.Tables("Export").Rows.Add(tblDay)


        xgp1.Visible = False
        xgp2.Visible = False
        ' Rebinding after the table and columns are complete shows the new rows under the columns
        ' built above.
        gexTime.SetDataBinding(ds_Export, "Export")

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Any failure is swallowed; if Process_ has not run, ds_Export has no Export table and nothing
    ''' opens.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim FmEx As New frmExportProcess
            ' A copy of the table is handed over, so changes in the export form do not alter this
            ' form's data, while the grid itself is passed by reference.
            FmEx.ds_.Tables.Add(ds_Export.Tables("Export").Copy())
            FmEx.gdxExport = gexTime
            FmEx.ShowDialog()
            FmEx.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub mcc_SelectGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mcc_SelectGroup.Click

    End Sub

    Private Sub mcc_SelectGroup_ContextMenuChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mcc_SelectGroup.ContextMenuChanged

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

End Class
