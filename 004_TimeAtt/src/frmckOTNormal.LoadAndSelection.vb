' Builds the overtime check screen: captions, selection lists, the employee-range options and the
' grid of worked overtime per day. The Load handler sets captions, creates the "Person" table,
' fills the selection lists through Load_DataSelect and then the first "TimeDay" result through
' Load_DataOption. Only after that does setFormat add text columns that render minute counts as
' hours and minutes, and only then does setOptinClick attach the shared handlers. Radio clicks and
' combo close-ups all return to Load_DataOption, which rebuilds one SQL filter from the checked
' option and rebinds gexTime. Everything shares the ds_Table dataset, and each lookup list lives
' in it as a named table.
Imports System.IO

Partial Public Class frmckOTNormal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds string columns computed from minute counts to "TimeDay" and "TAP_OTNormal". For OTH1 =
    ''' 135, OTH1%60 is 15 and (135-15)/60 is 2, so S_OTH1 reads "2:15". Subtracting the remainder
    ''' first keeps the division exact. Minutes are not padded, so 125 shows as "2:5".
    ''' </summary>
    Sub setFormat()
        ' Each table has its own Try. If a table is not yet in ds_Table, or a column already
        ' exists, that block stops silently and the other table is still handled.
        Try
            Dim colA As DataTable = ds_Table.Tables("TimeDay")
            colA.Columns.Add(New DataColumn("S_OTH1", GetType(System.String)))
            colA.Columns("S_OTH1").Expression = "((OTH1-(OTH1%60))/60)+':'+(OTH1%60)"
            colA.Columns.Add(New DataColumn("S_OTH2", GetType(System.String)))
            colA.Columns("S_OTH2").Expression = "((OTH2-(OTH2%60))/60)+':'+(OTH2%60)"
            colA.Columns.Add(New DataColumn("S_OTH3", GetType(System.String)))
            colA.Columns("S_OTH3").Expression = "((OTH3-(OTH3%60))/60)+':'+(OTH3%60)"
            colA.Columns.Add(New DataColumn("S_OTH4", GetType(System.String)))
            colA.Columns("S_OTH4").Expression = "((OTH4-(OTH4%60))/60)+':'+(OTH4%60)"
            colA.Columns.Add(New DataColumn("S_OTH5", GetType(System.String)))
            colA.Columns("S_OTH5").Expression = "((OTH5-(OTH5%60))/60)+':'+(OTH5%60)"
            colA.Columns.Add(New DataColumn("S_OTH6", GetType(System.String)))
            colA.Columns("S_OTH6").Expression = "((OTH6-(OTH6%60))/60)+':'+(OTH6%60)"
            colA.Columns.Add(New DataColumn("S_OTALL", GetType(System.String)))
            colA.Columns("S_OTALL").Expression = "((OTALL-(OTALL%60))/60)+':'+(OTALL%60)"
        Catch ex As Exception

        End Try
        ' Any expression column added before a failure in this block stays on the table, and the
        ' ones after it are skipped.
        Try
            Dim colA As DataTable = ds_Table.Tables("TAP_OTNormal")
            colA.Columns.Add(New DataColumn("S_OTH1", GetType(System.String)))
            colA.Columns("S_OTH1").Expression = "((OTH1-(OTH1%60))/60)+':'+(OTH1%60)"
            colA.Columns.Add(New DataColumn("S_OTH2", GetType(System.String)))
            colA.Columns("S_OTH2").Expression = "((OTH2-(OTH2%60))/60)+':'+(OTH2%60)"
            colA.Columns.Add(New DataColumn("S_OTH3", GetType(System.String)))
            colA.Columns("S_OTH3").Expression = "((OTH3-(OTH3%60))/60)+':'+(OTH3%60)"
            colA.Columns.Add(New DataColumn("S_OTH4", GetType(System.String)))
            colA.Columns("S_OTH4").Expression = "((OTH4-(OTH4%60))/60)+':'+(OTH4%60)"
            colA.Columns.Add(New DataColumn("S_OTH5", GetType(System.String)))
            colA.Columns("S_OTH5").Expression = "((OTH5-(OTH5%60))/60)+':'+(OTH5%60)"
            colA.Columns.Add(New DataColumn("S_OTH6", GetType(System.String)))
            colA.Columns("S_OTH6").Expression = "((OTH6-(OTH6%60))/60)+':'+(OTH6%60)"
            colA.Columns.Add(New DataColumn("S_OTALL", GetType(System.String)))
            colA.Columns("S_OTALL").Expression = "((OTALL-(OTALL%60))/60)+':'+(OTALL%60)"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Captions change only when Lang is "E"; for any other value the designer captions stay. Many
    ''' grid columns are addressed by position, so reordering gexTime or GridEX1 columns in the
    ''' designer would put these captions on the wrong columns.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            ' The captions down to Label6 are read after loading label set "G". The grid captions
            ' further down are read after this form's own set is loaded, so moving a line across
            ' the second LoadLabel changes which set it reads from.
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            ' Both employee combos show their second column under the same caption as the
            ' employee-ID radio.
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 9)
            LoginTime.LoadLabel(Me.Name)
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexTime.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 20) ' ลำดับ
            gexTime.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 10) 'ชื่อ
            gexTime.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 7)  'แผนก
            gexTime.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 11)  'ตำแหน่ง 
            gexTime.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 8)  'เดือน     
            gexTime.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 15) 'ปี
            gexTime.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Me.Name, 12)

            ' From here on, captions come from the TMsg resource properties instead of the label
            ' sets.
            TabPage1.Text = TMsg.ใบขอโอทีปกติ
            CheckBox1.Text = TMsg.ไม่มีเวลาเข้าออก
            CheckBox2.Text = TMsg.ไม่มีโอทีหลังประมวลผล

            Button2.Text = TMsg.ตรวจสอบ
            gexTime.Tables(0).ColumnSets(0).Caption = TMsg.การขอโอที
            gexTime.Tables(0).Columns(0).Caption = TMsg.ลบ
            gexTime.Tables(0).Columns("PersonCode").Caption = TMsg.รหัสพนักงาน
            gexTime.Tables(0).Columns("NName").Caption = TMsg.ชื่อสกุล
            gexTime.Tables(0).Columns(11).Caption = TMsg.ประเภทโอที
            gexTime.Tables(0).ColumnSets(1).Caption = TMsg.เวลาการทำงานหลังการประมวลผล
            gexTime.Tables(0).Columns("OT_Date").Caption = TMsg.วันที่
            gexTime.Tables(0).Columns("ShiftCode").Caption = TMsg.กะงาน
            gexTime.Tables(0).Columns(17).Caption = TMsg.เข้า
            gexTime.Tables(0).Columns(18).Caption = TMsg.ออกพัก
            gexTime.Tables(0).Columns(19).Caption = TMsg.เข้าพัก
            gexTime.Tables(0).Columns(20).Caption = TMsg.ออก
            gexTime.Tables(0).Columns(21).Caption = TMsg.สาย
            gexTime.Tables(0).Columns(22).Caption = TMsg.ออกก่อน
            gexTime.Tables(0).ColumnSets(2).Caption = TMsg.ข้อมูลการขอโอที
            gexTime.Tables(0).Columns(37).Caption = TMsg.สถานะ
            gexTime.Tables(0).Columns(38).Caption = TMsg.คนอนุมัติคนที่1
            gexTime.Tables(0).Columns(39).Caption = TMsg.คนอนุมัติคนที่2
            gexTime.Tables(0).Columns(40).Caption = TMsg.คนอนุมัติคนที่3
            gexTime.Tables(0).Columns(41).Caption = TMsg.คนอนุมัติคนที่4
            gexTime.Tables(0).Columns(42).Caption = TMsg.คนอนุมัติคนที่5
            gexTime.Tables(0).Columns(43).Caption = TMsg.คนอนุมัติคนที่6

            gexTime.Tables(0).Columns("OT_TimeS").Caption = TMsg.เวลาเริ่มโอที
            gexTime.Tables(0).Columns("OT_TimeE").Caption = TMsg.เวลาสิ้นสุด
            gexTime.Tables(0).Columns("OT_TotalTime").Caption = TMsg.รวมเวลาขอโอที
            gexTime.Tables(0).Columns("WorkDay").Caption = TMsg.วันที่

            TabPage2.Text = TMsg.ตรวจสอบชั่วโมงโอที
            RadioButton1.Text = TMsg.โอทีต่อวัน
            RadioButton2.Text = TMsg.โอทีรวม
            Label1.Text = TMsg.ชม
            Ckday1.Text = TMsg.วันปกติ
            ckDay2.Text = TMsg.วันหยุดปกติ
            ckDay3.Text = TMsg.วันประจำปี
            ckAll.Text = TMsg.เฉพาะที่เกิน

            GridEX1.Tables(0).Columns(3).Caption = TMsg.รหัสพนักงาน
            GridEX1.Tables(0).Columns(4).Caption = TMsg.วันที่
            GridEX1.Tables(0).Columns(5).Caption = TMsg.ชื่อสกุล
            GridEX1.Tables(0).Columns(6).Caption = TMsg.กะ
            GridEX1.Tables(0).Columns(7).Caption = TMsg.เข้า
            GridEX1.Tables(0).Columns(8).Caption = TMsg.ออก
            GridEX1.Tables(0).Columns(9).Caption = TMsg.โอที1
            GridEX1.Tables(0).Columns(10).Caption = TMsg.โอที2
            GridEX1.Tables(0).Columns(11).Caption = TMsg.โอที3
            GridEX1.Tables(0).Columns(12).Caption = TMsg.โอที4
            GridEX1.Tables(0).Columns(13).Caption = TMsg.โอที5
            GridEX1.Tables(0).Columns(14).Caption = TMsg.โอที6

            GridEX1.Tables(0).Columns(22).Caption = TMsg.โอทีรวม

            Button1.Text = TMsg.ตรวจสอบ

            TabPage3.Text = TMsg.ตรวจสอบการขอโอทีปกติโอทีพิเศษในวันเดียวกัน
            GridEX2.Tables(0).Columns("PersonCode").Caption = TMsg.รหัสพนักงาน
            GridEX2.Tables(0).Columns("WorkDay").Caption = TMsg.วันที่
            GridEX2.Tables(0).Columns("NName").Caption = TMsg.ชื่อสกุล
            GridEX2.Tables(0).Columns("OT_TimeS").Caption = TMsg.เวลาเริ่มโอที
            GridEX2.Tables(0).Columns("OT_TimeE").Caption = TMsg.เวลาสิ้นสุด
            GridEX2.Tables(0).Columns("OT_TotalTime").Caption = TMsg.รวมเวลาขอโอที
            GridEX2.Tables(0).Columns("TimeIN").Caption = TMsg.เข้า
            GridEX2.Tables(0).Columns("TimeOut").Caption = TMsg.ออก
            Button4.Text = TMsg.ตรวจสอบ
        End If

    End Sub

    ''' <summary>
    ''' The call order matters. Load_DataSelect must fill the lookup tables before Load_DataOption
    ''' queries, and "TimeDay" must exist before setFormat adds columns to it.
    ''' </summary>
    Private Sub frmOTNormal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing the flag lets the employee combos bind to "Rdb_IDEmp" on their first click
        ' through SetEmp.
        ckcomboEmp = False
        LoadLang()
        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.การขอโอทีแบบปกติ & "]"

        ' The "Person" table is built by hand with no rows; adding it to ds_Table makes the name
        ' available to bindings that expect it.
        Dim TableTimeDaySum As DataTable = New DataTable()
        AddConditionalFormatting()

        TableTimeDaySum.TableName = "Person"
        TableTimeDaySum.Columns.Add(New DataColumn("ID_OTNormal", GetType(System.Int64)))
        TableTimeDaySum.Columns.Add(New DataColumn("OT_TimeS", GetType(System.String)))
        TableTimeDaySum.Columns.Add(New DataColumn("OT_TimeE", GetType(System.String)))
        TableTimeDaySum.Columns.Add(New DataColumn("OT_TotalTime", GetType(System.String)))
        TableTimeDaySum.Columns.Add(New DataColumn("OT_Money", GetType(System.Int32)))
        TableTimeDaySum.Columns.Add(New DataColumn("ID_JobOT", GetType(System.Int64)))
        TableTimeDaySum.Columns.Add(New DataColumn("Type_OT", GetType(System.Int32)))
        ds_Table.Tables.Add(TableTimeDaySum)
        ' An empty CkAED is normal mode; the toolbar handler sets "E" for edit mode and clears it
        ' again.
        CkAED = ""

        Call Load_DataSelect()
        Call Load_DataOption()
        setFormat()
        Call setOptinClick()

        ' Both date pickers start at today. Load_DataOption reads them only on later reloads,
        ' because the first query has already run above.
        ccbDate.Value = Now
        ccbDate2.Value = Now
        SetToolsBar(tlbMenubar, False, True, True, False, False, False, False, False, False, False, False, False, True, "1320")

        ' Each overtime column caption joins the common overtime prefix with the configured name
        ' of that bucket, OT1 to OT5.
        gexTime.RootTable.Columns("S_OTH1").Caption = TMsg.โอที & " " & LoginTime.OT1
        gexTime.RootTable.Columns("S_OTH2").Caption = TMsg.โอที & " " & LoginTime.OT2
        gexTime.RootTable.Columns("S_OTH3").Caption = TMsg.โอที & " " & LoginTime.OT3
        gexTime.RootTable.Columns("S_OTH4").Caption = TMsg.โอที & " " & LoginTime.OT4
        gexTime.RootTable.Columns("S_OTH5").Caption = TMsg.โอที & " " & LoginTime.OT5
        GridEX2.RootTable.Columns("OT1").Caption = TMsg.โอที & " " & LoginTime.OT1
        GridEX2.RootTable.Columns("OT2").Caption = TMsg.โอที & " " & LoginTime.OT2
        GridEX2.RootTable.Columns("OT3").Caption = TMsg.โอที & " " & LoginTime.OT3
        GridEX2.RootTable.Columns("OT4").Caption = TMsg.โอที & " " & LoginTime.OT4
        GridEX2.RootTable.Columns("OT5").Caption = TMsg.โอที & " " & LoginTime.OT5
        ' The fourth tab is kept only when TypeProcess is 155. In that case its grid is captioned,
        ' LoadDU fills TextBox2 and the TAM_TypeOTExIN list is loaded and bound.
        If LoginTime.TypeProcess <> 155 Then
            TabControl1.Controls.Remove(TabPage4)
        Else
            GridEX5.RootTable.Columns("S_OTH1").Caption = TMsg.โอที & " " & LoginTime.OT1
            GridEX5.RootTable.Columns("S_OTH2").Caption = TMsg.โอที & " " & LoginTime.OT2
            GridEX5.RootTable.Columns("S_OTH3").Caption = TMsg.โอที & " " & LoginTime.OT3
            GridEX5.RootTable.Columns("S_OTH4").Caption = TMsg.โอที & " " & LoginTime.OT4
            GridEX5.RootTable.Columns("S_OTH5").Caption = TMsg.โอที & " " & LoginTime.OT5
            Call LoadDU()

            ' LoadTableMaster returns the dataset, so ds_Table is reassigned before the bindings
            ' below use the new table.
            ds_Table = LoadTableMaster.TAM_TypeOTExIN(ds_Table)
            MccTAM_TypeOTExIN.SetDataBinding(ds_Table, "TAM_TypeOTExIN")
            CType(GridEX5.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_TypeOTExIN")
            MccTAM_TypeOTExIN.Visible = True
            Label5.Visible = True
        End If
        GridEX13.RootTable.Columns("S_OTH1").Caption = TMsg.โอที & " " & LoginTime.OT1
        GridEX13.RootTable.Columns("S_OTH2").Caption = TMsg.โอที & " " & LoginTime.OT2
        GridEX13.RootTable.Columns("S_OTH3").Caption = TMsg.โอที & " " & LoginTime.OT3
        GridEX13.RootTable.Columns("S_OTH4").Caption = TMsg.โอที & " " & LoginTime.OT4
        GridEX13.RootTable.Columns("S_OTH5").Caption = TMsg.โอที & " " & LoginTime.OT5
        GridEX1.RootTable.Columns("S_OTH1").Caption = TMsg.โอที & " " & LoginTime.OT1
        GridEX1.RootTable.Columns("S_OTH2").Caption = TMsg.โอที & " " & LoginTime.OT2
        GridEX1.RootTable.Columns("S_OTH3").Caption = TMsg.โอที & " " & LoginTime.OT3
        GridEX1.RootTable.Columns("S_OTH4").Caption = TMsg.โอที & " " & LoginTime.OT4
        GridEX1.RootTable.Columns("S_OTH5").Caption = TMsg.โอที & " " & LoginTime.OT5

        ' The third drop-down of GridEX2 binds to "TAM_TypeOT", so that table is expected in
        ' ds_Table by this point.
        CType(GridEX2.DropDowns(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_TypeOT")
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        ' When TypeProcess is 307, the OT type and approval filters and the shift box are made
        ' visible, and their lists are bound.
        If LoginTime.TypeProcess = 307 Then
            mcc_TypeOT.SetDataBinding(ds_Table, "TAM_TypeOT")

            ds_Table = LoadTableMaster.Approve_TypeOT(ds_Table)
            mccApprove.SetDataBinding(ds_Table, "Approve_TypeOT")

            Label7.Visible = True
            mcc_TypeOT.Visible = True

            Label8.Visible = True
            mccApprove.Visible = True

            Label13.Visible = True
            txtShift.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first line of DU.txt in the TmpFileTime folder under the startup path. If the
    ''' file is missing or unreadable, the exception is swallowed and TextBox2 keeps its text.
    ''' </summary>
    Sub LoadDU()
        Try
            Dim MyFileStream2 As New FileStream(Application.StartupPath & "\TmpFileTime\DU.txt", FileMode.Open, FileAccess.Read)
            Dim MyStreamReader1 As New StreamReader(MyFileStream2)
            TextBox2.Text = MyStreamReader1.ReadLine
            MyStreamReader1.Close()
            MyFileStream2.Close()
        Catch ex As Exception
        End Try
    End Sub
    ' เพิ่มการ click เพื่อ set การดึงข้อมูล
    Sub setOptinClick()
        ' All three option radios share rdb_Click, and all four range combos share mcc_CloseUp, so
        ' any change of option reloads the grid. AddHandler adds a new subscription on every call,
        ' so this must run only once.
        AddHandler Me.rdb_All.Click, AddressOf rdb_Click
        AddHandler Me.rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler Me.rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Picking a group always checks the group radio, even when nothing is picked. A group value n
    ''' rebinds both range combos to the list table "CM" &amp; n, filled by Load_DataSelect; for
    ''' value 3 that is "CM3". The old text and bindings are cleared first so no range from the
    ''' previous group remains. This handler does not reload the grid itself.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = "" : mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear() : mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    ''' <summary>
    ''' The radio to check is chosen by the control's Name, so renaming any of the four combos
    ''' breaks this mapping and only reloads.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Dim str As String = mcc.Name
        Select Case str
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()

    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub


    ''' <summary>
    ''' Fills the selection lists: employee codes (bound to the code combos on first click, see
    ''' SetEmp), the six group value lists CM1 to CM6 and the group picker.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ' On the first call "Rdb_IDEmp" does not exist yet, so Clear throws and is ignored; on
            ' later calls the old rows are removed before refilling.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp")
        ' The array is zero-based while the table suffix starts at 1, so pass i uses CmSql(i - 1).
        ' For i = 1 that is sqlDistinctCm1, sorted by PNM_Cmb1.Cmb1Code into "CM1".
        Dim CmSql() As String = {LoginTime.sqlDistinctCm1, LoginTime.sqlDistinctCm2, LoginTime.sqlDistinctCm3, LoginTime.sqlDistinctCm4, LoginTime.sqlDistinctCm5, LoginTime.sqlDistinctCm6}
        For i As Integer = 1 To 6
            Try
                ds_Table.Tables("CM" & i).Clear()
                Reset()
            Catch ex As Exception
            End Try
            sqlStr = CmSql(i - 1) & LoginTime.L_Wh & " order by PNM_Cmb" & i & ".Cmb" & i & "Code "
            da_Table.GetDataset(ds_Table, sqlStr, "CM" & i)
        Next
        ' Group 1 is the default range source until mcc_SelectGroup_CloseUp rebinds to another
        ' group.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Dim ltm As New ConnLoadTableMaster
        ltm.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' The employee-code combos are bound once, on the first click of either.
    ''' </summary>
    Sub SetEmp()
        ' DoEvents lets pending messages run before binding the long employee list.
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

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Approval colours on the request grid, as on the OT request screen: "1" to "3" by approval
    ''' step, "N" (not approved) struck out in red.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim new_condition As Janus.Windows.GridEX.GridEXFormatCondition
        ' Each condition compares the Approve cell as text, so the column must exist in gexTime's
        ' root table before this runs. The conditions are added once, in Load.
        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "1")
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 192, 255)
        gexTime.RootTable.FormatConditions.Add(new_condition)
        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "2")
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 192, 50)
        gexTime.RootTable.FormatConditions.Add(new_condition)
        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "3")
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 125, 150)
        gexTime.RootTable.FormatConditions.Add(new_condition)
        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "N")
        new_condition.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        new_condition.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(new_condition)
    End Sub

    ''' <summary>
    ''' Restores the main window title, dropping the screen name that Load appended in brackets.
    ''' </summary>
    Private Sub frmckOTNormal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Tag 2 enters edit mode, 5 leaves it and 13 closes the screen.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 2
                ' Edit mode switches to a different set of enabled toolbar buttons; case 5
                ' restores exactly the set used at load.
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "1320")
                CkAED = "E"
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 5
                SetToolsBar(tlbMenubar, False, True, True, False, False, False, False, False, False, False, False, False, True, "1320")
                CkAED = ""
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Loads the worked OT (minutes OTH1 to OTH6 and their total OTALL) of the employees picked by
    ''' the options, between ccbDate and ccbDate2, into "TimeDay" for gexTime.
    ''' </summary>
    Sub Load_DataOption()
        Dim sqlCmb As String = ""
        ' With the group option and a blank group name, the method exits before clearing
        ' "TimeDay", so the grid keeps its previous rows. A group value of 0 or less adds no
        ' filter. For group 2 with a range of 5 to 9, the filter is " and (PNT_Person.Cmb2ID
        ' between 5 and 9) "; an empty combo value becomes 0 through Val.
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                sqlCmb = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        ' The employee range is compared as text on PersonCode, with single quotes doubled. If
        ' neither option is checked, sqlCmb stays empty and every employee allowed by L_Wh is
        ' loaded.
        If rdb_IDEmp.Checked = True Then
            sqlCmb = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ' Clear removes rows only, so the expression columns that setFormat added survive
            ' every reload.
            ds_Table.Tables("TimeDay").Clear()
        Catch ex As Exception
        End Try
        ' OTALL is summed in SQL from the six buckets. Rows whose sum is 0 are excluded, and the
        ' date range is inclusive on both ends, using only the date parts of the two pickers.
        sqlStr = LoginTime.sqlPersonName & ", TAM_TimeDay.WorkDay, TAM_TimeDay.Type_OT, TAM_TimeDay.OTH1, TAM_TimeDay.OTH2, TAM_TimeDay.OTH3, TAM_TimeDay.OTH4, TAM_TimeDay.OTH5, TAM_TimeDay.OTH6," & _
                 " (TAM_TimeDay.OTH1 + TAM_TimeDay.OTH2 + TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 + TAM_TimeDay.OTH5 + TAM_TimeDay.OTH6) as OTALL " & LoginTime.sqlForm & _
                 " INNER JOIN TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & sqlCmb & _
                 " and (TAM_TimeDay.WorkDay Between '" & ConvertDate(ccbDate.Value.Date) & "' and '" & ConvertDate(ccbDate2.Value.Date) & "')" & _
                 " and (TAM_TimeDay.OTH1 + TAM_TimeDay.OTH2 + TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 + TAM_TimeDay.OTH5 + TAM_TimeDay.OTH6 > 0)" & _
                 " Order by PNT_Person.PersonCode, TAM_TimeDay.WorkDay"
        da_Table.GetDataset(ds_Table, sqlStr, "TimeDay", False)
        gexTime.SetDataBinding(ds_Table, "TimeDay")
    End Sub
End Class
