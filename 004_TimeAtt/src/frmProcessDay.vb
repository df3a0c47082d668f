''' <summary>
''' Lets a user pick a date range and a set of employees, then runs daily time-attendance processing
''' either locally or through a web endpoint. The employees can be all, a code range or comma list,
''' a group or position range, or rows of conditions in a grid. Load fills the lookup tables in
''' ds_Table and builds the condition-grid tables in ds_. BtClick logs the request, applies
''' lock-date rules from TAM_ConFigProcessTime, then calls Process_ for local work or Process_SErver
''' for the server. Load_DataOption turns the chosen options into the Person table, which both
''' Process_ and CheckProcessDay iterate. The form-level ckStop flag, set by the stop button, is
''' checked between days and between polls so a run can be cancelled.
''' </summary>
Public Class frmProcessDay
    ''' <summary>
    ''' Used once, in Load_DataSelect, to fill the TAM_SelectGroup table that drives the group
    ''' selector.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds the lookup and working tables this form queries (Rdb_IDEmp, CM1 to CM6, Position,
    ''' Person, DataLoad&lt;i&gt;, config rows); tables are cleared and refilled by name, so any
    ''' method using the same name shares one table.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Helper over the shared adoConn used by most queries here; Process_SErver polls through its
    ''' own helper and CheckProcessDay builds a separate one.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Form-level row shared by the For Each loops in Process_ and CheckProcessDay and by
    ''' Load_DataSelect when it appends the position entry; _Wh declares its own.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' A caller sets this to 1 to make Process_ skip its estimate and completion message boxes.
    ''' </summary>
    Public ckShowMsg As Int32 = 0
    ''' <summary>
    ''' Stays False until SetEmp binds the employee combos, so binding happens on first click rather
    ''' than at load.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Holds the condition-grid tables TmpSelect and Tcol, separate from ds_Table.
    ''' </summary>
    Public ds_ As New DataSet
    ''' <summary>
    ''' Indexed by condition column number: True once get_Col has queried DataLoad&lt;i&gt;, so
    ''' later dropdowns only rebind it.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' Indexed by condition column number (1 to 7 filled by col_Name): slot 0 is the SQL column,
    ''' slot 1 its table, slot 2 the quote placed around values, slot 3 is set empty.
    ''' </summary>
    Dim S_W(30, 3) As String


    ''' <summary>
    ''' Set only by Button3_Click and cleared by BtClick; Process_ reads it after each day and
    ''' Process_SErver on each loop pass.
    ''' </summary>
    Dim ckStop As Boolean
    ''' <summary>
    ''' Only slot 0 is written: the NName of the person being processed, shown in the stop prompt.
    ''' </summary>
    Public personcode_Process(2) As String
    ''' <summary>
    ''' Slots 1 and 2 hold the lock dates for daily (D) and monthly (M) paid staff; BtClick fills
    ''' them when CaseLockprocessDM is 1 and Process_ reads them per person.
    ''' </summary>
    Public CkDateTimeProcess(2) As Date
    ''' <summary>
    ''' When 1, and TypeProcess equals EmName_VB.P166_Welbezo, Process_ records each failing day in
    ''' TMP_LoadFileAuto.
    ''' </summary>
    Public CkApproveLeaveWeb As Int32 = 0
    Public cktypeProcessToserver As Int32 = 0 '0 = process here, 1 = process on server

    ''' <summary>
    ''' Endpoint read from TAM_ConfigProgramTime at load; a non-empty value shows btSerVER, and
    ''' Process_SErver appends ?x= and the job id to it.
    ''' </summary>
    Public HttpProcess_Onweb As String = ""

    ''' <summary>
    ''' Builds TmpSelect, one row per grid condition: Col picks an S_W entry, Select1 is the
    ''' connector to the next row, Select2 the operator, Begin and End the values, all turned into
    ''' SQL by _Wh and Ckcol. P_ID auto-numbers from 1, which _Wh uses to spot the first row.
    ''' </summary>
    Public Sub NewTable()
        Dim dt As New DataTable
        ' If ds_ already holds a table named TmpSelect, Add throws and the empty catch drops it,
        ' so the binding below still uses the existing table.
        Try
            dt.TableName = "TmpSelect"
            dt.Columns.Add(New DataColumn("P_ID", GetType(Long))) '0
            dt.Columns(0).AutoIncrement = True
            dt.Columns(0).AutoIncrementStep = 1
            dt.Columns(0).AutoIncrementSeed = 1
            dt.Columns.Add(New DataColumn("Col", GetType(Long))) '1
            dt.Columns.Add(New DataColumn("Select1", GetType(String))) '2
            dt.Columns.Add(New DataColumn("Select2", GetType(String))) '3
            dt.Columns.Add(New DataColumn("Begin", GetType(String))) '4
            dt.Columns.Add(New DataColumn("End", GetType(String))) '5
            ds_.Tables.Add(dt)
        Catch ex As Exception

        End Try
        ' The grid is bound after the table exists; col_Name then adds Tcol and binds the
        ' column-choice dropdown.
        gexLoanDetail.SetDataBinding(ds_, "TmpSelect")

        col_Name()
    End Sub

    ''' <summary>
    ''' Fills Tcol with the column choices for the condition grid and, in step, fills S_W with the
    ''' matching SQL column, table and single-quote delimiter. The P_ID of each Tcol row is its S_W
    ''' index, so a new choice needs a Tcol row and S_W entries with the same number; S_W has room
    ''' for indices up to 30.
    ''' </summary>
    Public Sub col_Name()
        Dim tCol As DataTable
        Dim drCol As DataRow
        tCol = New DataTable
        tCol.TableName = "Tcol"
        tCol.Columns.Add(New DataColumn("P_ID", GetType(Long))) '0
        tCol.Columns.Add(New DataColumn("ColumnName", GetType(String))) '1
        ds_.Tables.Add(tCol)

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 1
        drCol("ColumnName") = TMsg.รหัสพนักงาน
        ds_.Tables("Tcol").Rows.Add(drCol)
        ' Entry 1 is the person code; get_Col loads it with the code-only query.
        S_W(1, 0) = " PNT_Person.PersonCode "
        S_W(1, 1) = " PNT_Person "
        S_W(1, 2) = "'"
        S_W(1, 3) = ""

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 2
        drCol("ColumnName") = M_Declared.LoginTime.L_Cmb1
        ds_.Tables("Tcol").Rows.Add(drCol)
        ' Entries 2 to 7 are Cmb1 to Cmb6 codes, each index one above its Cmb number; get_Col
        ' relies on this to name the Cmb(i-1)NameT column, so index 3 reads Cmb2NameT.
        S_W(2, 0) = "  PNM_Cmb1.Cmb1Code  "
        S_W(2, 1) = " PNM_Cmb1 "
        S_W(2, 2) = "'"
        S_W(2, 3) = ""

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 3
        drCol("ColumnName") = M_Declared.LoginTime.L_Cmb2
        ds_.Tables("Tcol").Rows.Add(drCol)
        S_W(3, 0) = "  PNM_Cmb2.Cmb2Code  "
        S_W(3, 1) = " PNM_Cmb2 "
        S_W(3, 2) = "'"
        S_W(3, 3) = ""

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 4
        drCol("ColumnName") = M_Declared.LoginTime.L_Cmb3
        ds_.Tables("Tcol").Rows.Add(drCol)
        S_W(4, 0) = "  PNM_Cmb3.Cmb3Code  "
        S_W(4, 1) = " PNM_Cmb3 "
        S_W(4, 2) = "'"
        S_W(4, 3) = ""

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 5
        drCol("ColumnName") = M_Declared.LoginTime.L_Cmb4
        ds_.Tables("Tcol").Rows.Add(drCol)
        S_W(5, 0) = "  PNM_Cmb4.Cmb4Code  "
        S_W(5, 1) = " PNM_Cmb4 "
        S_W(5, 2) = "'"
        S_W(5, 3) = ""

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 6
        drCol("ColumnName") = M_Declared.LoginTime.L_Cmb5
        ds_.Tables("Tcol").Rows.Add(drCol)
        S_W(6, 0) = "  PNM_Cmb5.Cmb5Code  "
        S_W(6, 1) = " PNM_Cmb5 "
        S_W(6, 2) = "'"
        S_W(6, 3) = ""

        drCol = ds_.Tables("Tcol").NewRow
        drCol("P_ID") = 7
        drCol("ColumnName") = M_Declared.LoginTime.L_Cmb6
        ds_.Tables("Tcol").Rows.Add(drCol)
        S_W(7, 0) = "  PNM_Cmb6.Cmb6Code  "
        S_W(7, 1) = " PNM_Cmb6 "
        S_W(7, 2) = "'"
        S_W(7, 3) = ""

        ' DropDowns(0) lists Tcol; the value chosen in the grid's first column is what
        ' gexLoanDetail_DropDown passes to get_Col as an S_W index.
        DirectCast(gexLoanDetail.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_, "Tcol")

    End Sub

    ''' <summary>
    ''' Acts only when Lang is E: labels come first from the G label set, then from this form's own
    ''' set, so indices 1 to 4 are read twice from different sets; captions without a label entry
    ''' are hard-coded. For any other Lang the designer text stays.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            M_Declared.LoginTime.LoadLabel("G")
            GroupBox1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = M_Declared.LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 4)
            Label1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 6)
            Label2.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 7)

            ' After this reload Ck_Label reads this form's label set, not the G set used above.
            M_Declared.LoginTime.LoadLabel(Me.Name)
            Me.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 1)
            GroupBox2.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 2)
            Button1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 3)
            Button2.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 4)

            CheckBox2.Text = "Monthly"
            CheckBox1.Text = "Daily"

            ' These positions follow the grid layout: 0 the condition column, 1 the operator, 2
            ' and 3 the From and To values, 4 the connector.
            gexLoanDetail.Tables(0).Columns(0).Caption = "Condition"
            gexLoanDetail.Tables(0).Columns(1).Caption = "Case"
            gexLoanDetail.Tables(0).Columns(2).Caption = "From"
            gexLoanDetail.Tables(0).Columns(3).Caption = "To"
            gexLoanDetail.Tables(0).Columns(4).Caption = "And/Or"

            RadioButton1.Text = "Choose any Condition"
            Button3.Text = "Stop processing"
        End If
    End Sub

    ''' <summary>
    ''' Both date pickers start on today. Grid tables are built before the lookup tables load, and
    ''' the server button is offered only when TypeProcess is not 195 and an endpoint is configured.
    ''' </summary>
    Private Sub frmProcessDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ckcomboEmp = False
        ccb_S1.Value = Now
        ccb_S2.Value = Now
        NewTable()
        Load_DataSelect()
        setOptinClick()

        ' With TypeProcess 195 the config check is skipped, so btSerVER keeps its designer
        ' visibility.
        If M_Declared.LoginTime.TypeProcess = 195 Then

        Else
            Try

                sqlStr = " SELECT *  FROM   TAM_ConfigProgramTime  "
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigProgramTime", False)
                Try
                    ' Appending "" turns a DBNull into an empty string; an empty config table
                    ' makes Rows(0) throw, and the inner catch leaves server processing off.
                    If ds_Table.Tables("TAM_ConfigProgramTime").Rows(0)("HttpProcess_Onweb") & "" <> "" Then
                        btSerVER.Visible = True
                        HttpProcess_Onweb = ds_Table.Tables("TAM_ConfigProgramTime").Rows(0)("HttpProcess_Onweb") & ""
                        ' The taller form shows btSerVER, and Button1 is relabelled for the local
                        ' path.
                        Me.Height = 461
                        Button1.Text = "ประมวลผล Client(user)"
                    End If
                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Refills the lookup tables: employee codes for the employee combos, distinct Cmb1 to Cmb6
    ''' values, positions, and the group list. Each query appends M_Declared.LoginTime.L_Wh, so the
    ''' lists follow the login's filter. On the first call a table is missing, Tables(name) gives
    ''' Nothing, and the catch swallows the failed Clear.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm1 & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The range combos start on CM1; mcc_SelectGroup_CloseUp later rebinds them to another CM
        ' table or to Position.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = M_Declared.LoginTime.sqlDistinctCm2 & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm3 & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm4 & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm5 & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm6 & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Group IDs map to table names CM<ID>, so choosing ID 3 binds CM3 in
        ' mcc_SelectGroup_CloseUp.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        Try
            ds_Table.Tables("Position").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = M_Declared.LoginTime.sqlPosition & M_Declared.LoginTime.L_Wh & " order by PNM_Position.PositionCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)


        ' Appends an entry with ID 101 for positions; mcc_SelectGroup_CloseUp and Load_DataOption
        ' both treat 101 as the Position table and PNM_Position.PositionCode instead of a CM
        ' table.
        dr = ds_Table.Tables("TAM_SelectGroup").NewRow
        dr("ID") = 101
        dr("P_Name") = TMsg.ตำแหน่ง
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(dr)

    End Sub
    ''' <summary>
    ''' Called once from Load; attaches one shared CloseUp handler to the four range combos so
    ''' picking a value also selects its option.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub

    ''' <summary>
    ''' Chooses the option by the sender's Name, so a renamed combo matches no Case and nothing is
    ''' selected.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select


    End Sub

    ''' <summary>
    ''' Picking a group selects the group option, then clears both range combos' text and bindings
    ''' and rebinds them, so codes from the previous group are dropped. Value 101 binds Position,
    ''' any other positive N binds CMN; empty text or a value of 0 or less leaves the combos as they
    ''' are.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()

                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")


            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()

                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared entry for both start buttons: confirm, log the selection, apply lock dates, check the
    ''' range, then run locally or on the server according to cktypeProcessToserver, and restore the
    ''' buttons.
    ''' </summary>
    Public Sub BtClick()

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub


        ' Only the three options below set sEv; with RadioButton1 checked it reaches UpdateLogfile
        ' as Nothing.
        Dim sEv As String

        If rdb_All.Checked = True Then
            sEv = "  ALL "
        End If
        If rdb_IDEmp.Checked = True Then
            sEv = " Emp.[ " & mccS_Emp.Text & " - " & mccE_Emp.Text & " ]"
        End If
        If rdb_Cm1.Checked = True Then
            sEv = mcc_SelectGroup.Text & "[ " & mccS_Cm1.Text & " - " & mccE_Cm1.Text & " ][" & txtEmp.Text & "]"
        End If

        UpdateLogfile("Process Day", ccb_S1.Value.Date & "-" & ccb_S2.Value.Date & "", sEv, "")



        ' The latest config row for the current company is read on every run, so a lock date
        ' changed since load is used.
        Try
            ds_Table.Tables("TAM_ConFigProcessTime").Rows.Clear()
        Catch ex As Exception

        End Try

        sqlStr = " select top 1 * from  TAM_ConFigProcessTime  Where  ID_Company= " & M_Declared.LoginTime.ID_Company & "   order by ID_ DESC "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigProcessTime", False)
        If ds_Table.Tables("TAM_ConFigProcessTime").Rows.Count > 0 Then
            ' Mode 1 keeps one lock date per pay type for Process_ to apply per person; a DBNull
            ' cannot be assigned to a Date, so the catch falls back to the picked start or end
            ' value.
            If M_Declared.LoginTime.CaseLockprocessDM = 1 Then
                Try
                    CkDateTimeProcess(1) = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess")
                Catch ex As Exception
                    CkDateTimeProcess(1) = ccb_S1.Value
                End Try
                Try
                    CkDateTimeProcess(2) = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("LockDateMonth")
                Catch ex As Exception
                    CkDateTimeProcess(2) = ccb_S2.Value
                End Try

                ' A Date compared with Nothing is tested against its default value.
                If CkDateTimeProcess(1) = Nothing Then
                    CkDateTimeProcess(1) = ccb_S1.Value
                End If
                If CkDateTimeProcess(2) = Nothing Then
                    CkDateTimeProcess(2) = ccb_S2.Value
                End If

            Else
                ' Otherwise one lock date covers everyone: a start on or before Date_LockProcess
                ' moves to the day after it, e.g. lock on day 31 and start on day 15 gives start
                ' on the next day 1. The box's Yes/No answer is not checked, so the move happens
                ' either way.
                If Not IsDBNull(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess")) AndAlso ccb_S1.Value.Date <= ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess") Then
                    MessageBox.Show(TMsg.วันที่ห้ามประมวลมากกว่าวันที่เริ่มประมวล & "  " & Format(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess"), "dd/MMM/yyyy"), TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                    ccb_S1.Value = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0)("Date_LockProcess")
                    ccb_S1.Value = ccb_S1.Value.AddDays(1)
                End If
            End If
        End If

        ' Runs after the lock shift, so a range ending on or before the lock date stops here: lock
        ' on day 31, range 10 to 20 of the same month, start becomes the next day 1, which is
        ' after 20.
        If ccb_S1.Value > ccb_S2.Value Then
            MessageBox.Show(TMsg.วันที่เริ่มประมวลน้อยกว่าวันที่สิ้นสุด, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' Swaps Start for Stop and clears ckStop before work begins; Refresh repaints while this
        ' handler still holds the UI thread.
        Button1.Visible = False
        Button3.Visible = True
        ckStop = False
        Me.Refresh()

        If cktypeProcessToserver = 0 Then
            Process_()
        End If

        ' Stop is hidden and Start disabled while the job is submitted; Process_SErver shows
        ' Button3 again for its polling loop.
        If cktypeProcessToserver = 1 Then 'ประมวลผลบน server
            Button3.Visible = False
            Button1.Visible = True
            Button1.Enabled = False

            Process_SErver()

            Button1.Enabled = True

        End If

        ' Reached after either path returns, including their early exits.
        Button1.Visible = True
        Button3.Visible = False

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cktypeProcessToserver = 0
        BtClick()

    End Sub
    ''' <summary>
    ''' Builds the person selection with Load_DataOption, records a job in TAM_ProcessLog under a
    ''' user-and-time id, calls the web endpoint with that id, then polls the row for progress until
    ''' Status_ is True, the row is missing, or the user stops.
    ''' </summary>
    Public Sub Process_SErver()

        ' Any exception while building or running the Person query is reported as a
        ' condition-selection problem and ends the run.
        Try
            Load_DataOption()
        Catch ex As Exception
            MessageBox.Show(TMsg.ตรวจสอบการเลือกเงื่อนไข, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try


        ' create GUID
        Dim GUID As String = ""

        ' The id is TUID, a dash and the time as yyyyMMddHHmmss, so two submits by one user within
        ' the same second get the same id.
        GUID = TUID & "-" & Format(Now, "yyyyMMddHHmmss")

        Dim cn As connExecute
        Try
            cn = New connExecute("server=" & TSVName & ";database= " & "MicrosoftDataBase" & ";" & "uid=" & TUID & ";pwd=" & TPW & "")
            cn.BeginTransaction()
            ' The six ? markers are filled by the six sqlParameter_Value calls below, in the same
            ' order; ID_User is written inline from TUID with quotes doubled.
            cmdsqlStr = " insert into TAM_ProcessLog (userID,Type_Process,CompanyID,Wh_,TS,TE,ID_User)  Values( ?,?,?,?,?,?,'" & TUID.Replace("'", "''") & "')  "
            cn.sqlStr = cmdsqlStr
            cn.cmdConnection()

            cn.sqlParameter_Value("@p1", "NV", GUID)
            cn.sqlParameter_Value("@p2", "NV", "A")
            cn.sqlParameter_Value("@p3", "NM", M_Declared.LoginTime.ID_Company)

            ' Wh_ receives the Person query text Load_DataOption left in sqlStr, so this must come
            ' after that call and before any other query.
            cn.sqlParameter_Value("@p4", "T", sqlStr)
            cn.sqlParameter_Value("@p5", "DT", ccb_S1.Value.Date)
            cn.sqlParameter_Value("@p6", "DT", ccb_S2.Value.Date)

            ' If any step throws, the catch rolls back when cn exists, shows the message and
            ' returns before the web call.
            cn.Transaction()
            cn.ExecuteNonQuery()
            cn.Commit()

        Catch ex As Exception
            If cn IsNot Nothing Then cn.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        Dim servicePoint1 As System.Net.WebClient = New System.Net.WebClient()


        ' Blocks until the endpoint replies; progress is then read from the database, not from the
        ' reply.
        Dim result As Object = servicePoint1.DownloadString(New Uri(HttpProcess_Onweb & "?x=" & GUID))
        Dim ConFigTime(2) As Long
        Dim ckclose As Boolean = False

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        Dim ds As New DataSet
        ' Polls through a separate helper built from the login server name and credentials.
        Dim da As Mydata = New Mydata(adoConn, "server=" & TSVName & ";database= " & "MicrosoftDataBase" & ";" & "uid=" & TUID & ";pwd=" & TPW & "", "")
        Button3.Visible = True
        ' The loop spins on DoEvents and queries only while the clock's second is 1, 6, 11 and so
        ' on up to 56, possibly several times within such a second.
        Do Until ckclose = True Or ckStop = True
            If Now.Second Mod 5 = 1 Then
                Try
                    Try
                        ds.Tables("ConFigMicroTime").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT *  FROM TAM_ProcessLog  Where  userID ='" & GUID.Replace("'", "''") & "' "
                    da.GetDataset(ds, sqlStr, "ConFigMicroTime", False)

                    If ds.Tables("ConFigMicroTime").Rows.Count > 0 Then
                        ' On completion the minutes are (Time_EndProcess minus Time_ in seconds) /
                        ' 60, e.g. 150 seconds gives 2.5 before CkDigi formatting.
                        If ds.Tables("ConFigMicroTime").Rows(0)("Status_") = True Then
                            MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย & vbCr & " ใช้เวลา " & Format((DateDiff(DateInterval.Second, ds.Tables("ConFigMicroTime").Rows(0)("Time_"), ds.Tables("ConFigMicroTime").Rows(0)("Time_EndProcess"))) / 60, CkDigi) & "  " & TMsg.นาที, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ckclose = True
                        Else
                            XtraProgressBar1.TextBegin = "........................."
                            ' ProcessPercent from the job row drives the bar while the job runs.
                            XtraProgressBar1.BarValue = ds.Tables("ConFigMicroTime").Rows(0)("ProcessPercent")
                        End If
                    Else
                        ' A missing row ends polling without a message; exceptions inside are
                        ' swallowed, so a failed poll retries on the next matching second.
                        ckclose = True
                    End If
                Catch ex As Exception

                End Try

            End If
            Application.DoEvents()

        Loop

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
    ''' <summary>
    ''' For each person in Person, ordered by company then code, loads company settings when the
    ''' company changes and trims the date window for transfers and lock dates. It then deletes
    ''' stored results in that window and calls TimeIn_Out for each day. After an unstopped run
    ''' CheckProcessDay checks the results, and a non-empty log file written by the processor is
    ''' opened in Notepad.
    ''' </summary>
    Public Sub Process_()
        ' Declared As Object, so members used on ckConnTA are bound late and checked only at run
        ' time.
        Dim ckConnTA As Object = New C_ProcessTimeDayNew(False)
        Dim dEv(3) As Date
        Dim CountProcess As Int32
        Dim ConFigTime(2) As Long
        Dim T_s As Date = Now
        ckTE()
        ConFigTime(0) = 0
        ConFigTime(1) = 0
        ConFigTime(2) = 0
        XtraProgressBar1.BarValue = 0

        ckConnTA.TAM_Leave()

        ckConnTA.ckTestProcess = False

        Try
            Load_DataOption()
        Catch ex As Exception
            MessageBox.Show(TMsg.ตรวจสอบการเลือกเงื่อนไข, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' Inclusive day count: a start and end two days apart gives 3.
        CountProcess = DateAndTime.DateDiff(DateInterval.Day, ccb_S1.Value, ccb_S2.Value) + 1

        ' Total items for progress and estimates: 40 people over 3 days is 120.
        ConFigTime(0) = CountProcess * ds_Table.Tables("Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        If Lang = "T" Then
            ' The estimate assumes 200 to 230 items per minute: 120 items shows about 0.52 to 0.6
            ' minutes.
            sqlStr = "จำนวนพนักงาน ทั้งหมด " & ds_Table.Tables("Person").Rows.Count & " คน " & vbCr & "ระหว่างวันที่   " & ccb_S1.Value.Date & " - " & ccb_S2.Value.Date & " =" & DateDiff(DateInterval.Day, ccb_S1.Value, ccb_S2.Value) + 1 & " วัน " & vbCr & "จำนวนคน * จำนวนวัน  = " & ConFigTime(0) & " รายการ " & vbCr & "จะใช้เวลาในการประมวลผล ประมาณ  " & Format(ConFigTime(0) / 230, CkDigi) & "  -  " & Format(ConFigTime(0) / 200, CkDigi) & " นาที  " & vbCr & "(ค่าเฉลี่ย 200-230 รายการต่อ นาที)"
        Else
            sqlStr = "Employees  " & ds_Table.Tables("Person").Rows.Count & " person " & vbCr & " between   " & ccb_S1.Value.Date & " - " & ccb_S2.Value.Date & " =" & DateDiff(DateInterval.Day, ccb_S1.Value, ccb_S2.Value) + 1 & " day " & vbCr & " person  X day  = " & ConFigTime(0) & " record " & vbCr & " average Time " & Format(ConFigTime(0) / 230, CkDigi) & "  -  " & Format(ConFigTime(0) / 200, CkDigi) & " minute  " & vbCr & "(average 200-230 record/ minute)"
        End If


        If ckShowMsg <> 1 Then MessageBox.Show(sqlStr, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' CKCompany starts at 0, so the first person triggers the company setup unless their
        ' CompanyID is 0.
        Dim CKCompany As Int32
        For Each dr In ds_Table.Tables("Person").Rows


            ' The bar moves once per person by their day count: with 120 items and 3 days, the
            ' first person sets Int(3/120*100) = 2.
            ConFigTime(1) += CountProcess
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(ConFigTime(1) / ConFigTime(0) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = dr("NName") & "   " & "... "
            End If

            dEv(1) = ccb_S1.Value
            dEv(2) = ccb_S2.Value

            ' Shift, setup and rounding settings load only when CompanyID changes; since Person is
            ' ordered by CompanyID, each company loads once. Setting
            ' M_Declared.LoginTime.ID_Company here also changes the company used by later queries.
            If dr("CompanyID") <> CKCompany Then
                M_Declared.LoginTime.ID_Company = dr("CompanyID")
                CKCompany = dr("CompanyID")

                ' With a single person, tmp_PersonOnly carries that PersonID to the processor;
                ' otherwise it is emptied.
                If ds_Table.Tables("Person").Rows.Count = 1 Then
                    ckConnTA.tmp_PersonOnly = dr("PersonID")
                Else
                    ckConnTA.tmp_PersonOnly = ""
                End If


                ' A failure in any of these three loads shows a settings message, closes ckConnTA
                ' and ends the whole run, not only this person.
                Try
                    ckConnTA.Load_Company_Shift(dEv(1), dEv(2))
                Catch ex As Exception
                    MessageBox.Show(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องกะงาน, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ckConnTA._Close()

                    Exit Sub
                End Try

                Try
                    ckConnTA.TAM_SETUPCompany()
                Catch ex As Exception
                    MessageBox.Show(TMsg.ไม่มีการตั้งค่าบริษัท, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ckConnTA._Close()

                    Exit Sub
                End Try

                Try
                    ckConnTA.TAM_CutTime()
                Catch ex As Exception
                    MessageBox.Show(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องการปัดเศษ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ckConnTA._Close()

                    Exit Sub
                End Try
            End If
            ' Stored for the prompt in Button3_Click.
            personcode_Process(0) = dr("NName") & ""
            ckConnTA.TmpPersonID = dr("PersonID")
            ckConnTA.TmpPersonName = dr("NName") & ""


            ' A LoadDataTime failure likewise closes ckConnTA and ends the whole run.
            Try
                ckConnTA.LoadDataTime()
            Catch ex As Exception
                MessageBox.Show(TMsg.ไม่มีการตั้งค่าใน_DataTime, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ckConnTA._Close()

                Exit Sub
            End Try

            Try
                ds_Table.Tables("Emp_ckTck").Rows.Clear()
            Catch ex As Exception

            End Try

            ' Latest transfer with TranferHead 12 for this person in the current company; its date
            ' can shorten or cancel this person's window.
            sqlStr = "   SELECT top 1 PNT_TranferPerson.TranferDate as DT   FROM  PNT_Person INNER JOIN  PNT_TranferPerson ON  PNT_Person.PersonID =  PNT_TranferPerson.PersonID    WHERE PNT_Person.PersonID = " & ckConnTA.TmpPersonID & " and  PNT_TranferPerson.TranferHead = 12  and  PNT_Person.CompanyID =" & M_Declared.LoginTime.ID_Company & " ORDER BY  PNT_TranferPerson.TranferDate DESC "

            da_Table.GetDataset(ds_Table, sqlStr, "Emp_ckTck", False)
            If ds_Table.Tables("Emp_ckTck").Rows.Count > 0 Then


                Try
                    ' When Ck_processTranferCompany is True the full range is kept and a note is
                    ' written only if the transfer date falls inside it.
                    If ckConnTA.Ck_processTranferCompany = True Then
                        dEv(1) = ccb_S1.Value
                        dEv(2) = ccb_S2.Value

                        If ds_Table.Tables("Emp_ckTck").Rows(0)("DT") >= ccb_S1.Value.Date And ds_Table.Tables("Emp_ckTck").Rows(0)("DT") <= ccb_S2.Value.Date Then
                            ckConnTA.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))
                        End If
                    Else

                        ' Otherwise dEv(3), the day before the transfer, cuts the range. For days
                        ' 1 to 10 of a month: transfer on 6 gives dEv(3)=5, so processing starts
                        ' on 6; transfer on 11 or later skips the person with a note; transfer on
                        ' 1 or earlier changes nothing.
                        If ds_Table.Tables("Emp_ckTck").Rows(0)("DT") & "" <> "" Then

                            dEv(3) = ds_Table.Tables("Emp_ckTck").Rows(0)("DT")
                            dEv(3) = dEv(3).AddDays(-1)

                            If dEv(3).Date >= dEv(2).Date Then
                                ckConnTA.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))
                                Continue For

                            ElseIf dEv(3).Date < dEv(1).Date Then

                            ElseIf dEv(3).Date >= dEv(1).Date Then
                                dEv(1) = dEv(3).AddDays(1).Date
                                ckConnTA.W_Text("มีการโอนข้ามบริษัท/Tranfer Company " & Format(ds_Table.Tables("Emp_ckTck").Rows(0)("DT"), "dd-MMM-yyyy"))

                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try

            End If

            ' Per-pay-type lock: D staff use CkDateTimeProcess(1), M staff use (2). A start on or
            ' before the lock moves to the day after it, only days from there are deleted, and
            ' GoTo skips the delete below; e.g. lock on 5 with range 1 to 10 deletes and
            ' reprocesses 6 to 10.
            If M_Declared.LoginTime.CaseLockprocessDM = 1 Then

                If dr("TypeProcessSalary") = "D" Then
                    If dEv(1).Date <= CkDateTimeProcess(1) Then
                        dEv(1) = CkDateTimeProcess(1).AddDays(1)
                        ckConnTA.DeleteData_inDataBase(dEv(1).Date, dEv(2).Date)
                        GoTo CkProcessDay
                    End If

                ElseIf dr("TypeProcessSalary") = "M" Then

                    If dEv(1).Date <= CkDateTimeProcess(2) Then
                        dEv(1) = CkDateTimeProcess(2).AddDays(1)
                        ckConnTA.DeleteData_inDataBase(dEv(1).Date, dEv(2).Date)
                        GoTo CkProcessDay
                    End If

                End If
                ' Reached when the start is already after the lock or the pay type is neither D
                ' nor M.
                ckConnTA.DeleteData_inDataBase(dEv(1).Date, dEv(2).Date)


            Else
                ckConnTA.DeleteData_inDataBase(dEv(1).Date, dEv(2).Date)
            End If
' Steps dEv(1) one day at a time to dEv(2); if the start was moved past the end, no day runs for
' this person.
CkProcessDay:
            Do Until dEv(1).Date > dEv(2).Date
                Try
                    ' A failure on one day does not stop the person: the first four listed
                    ' messages are ignored, the date-time message and any other message are shown,
                    ' and the loop goes on to the next day.
                    ckConnTA.TimeIn_Out(dEv(1))
                Catch ex As Exception
                    ' Writes through its own SqlClient connection from sqlcon rather than
                    ' da_Table, passing the text as a parameter.
                    If M_Declared.LoginTime.TypeProcess = EmName_VB.P166_Welbezo And CkApproveLeaveWeb = 1 Then
                        Dim cn2 As New SqlClient.SqlConnection(sqlcon)
                        cn2.Open()
                        sqlStr = "INSERT into TMP_LoadFileAuto(File_) Values(@File_) "
                        Dim cmd2 As New SqlClient.SqlCommand(sqlStr, cn2)
                        cmd2.Parameters.AddWithValue("@File_", dr("NName") & "  " & Format(dEv(1), "dd/MMM/yyyy") & " Error ")
                        cmd2.ExecuteNonQuery()
                        cn2.Close()
                    End If

                    ' Cases match the exact message text, so any change to that wording moves the
                    ' error into Case Else.
                    Select Case ex.Message
                        Case TMsg.ไม่พบการตั้งกะงาน
                        Case "NoCal"
                        Case TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน
                        Case "ErrorShift"
                        Case "Hour, Minute, and Second parameters describe an un-representable DateTime."

                            MessageBox.Show("มีข้อมูลผิดรูปแบบวันที่หรือเวลา กรุณาตรวจสอบ การขอโอที หรือ ใบลา " & _
                            "ใส่ข้อมูลถูกต้องหรือไม่  ข้อมูลวันที่  " & vbCr & Format(dEv(1), "dd/MMM/yyyy") & vbCr & _
                            ex.Message & " " & ex.Message.GetHashCode(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case Else
                            MessageBox.Show(Format(dEv(1), "dd/MMM/yyyy") & vbCr & _
                            ex.Message & " " & ex.Message.GetHashCode(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Select

                End Try

                dEv(1) = dEv(1).AddDays(1)
                Application.DoEvents()
                ' Exit For leaves both the day loop and the person loop, so a stop takes effect
                ' after the current day and skips CheckProcessDay and the finish message.
                If ckStop = True Then Exit For
            Loop
        Next


        If ckStop = False Then CheckProcessDay()
        If ckShowMsg <> 1 And ckStop = False Then
            If Lang = "T" Then
                ' Rates divide by elapsed seconds: 120 items in 60 seconds shows 2 per second and
                ' 120 per minute.
                sqlStr = TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย & _
                vbCr & TMsg.รวมเวลา & T_s & " - " & Now & vbCr & "=" & _
                DateDiff(DateInterval.Second, T_s, Now) & " " & TMsg.วินาที & vbCr & "=" & Format(DateDiff(DateInterval.Second, T_s, Now) / 60, CkDigi) & TMsg.นาที & vbCr & ConFigTime(0) & " รายการ " & " /  " & Format(DateDiff(DateInterval.Second, T_s, Now), CkDigi) & " " & TMsg.วินาที & "  = " & Format(ConFigTime(0) / DateDiff(DateInterval.Second, T_s, Now), CkDigi) & " รายการ" & " ต่อ วินาที " & vbCr & Format(ConFigTime(0) / DateDiff(DateInterval.Second, T_s, Now) * 60, CkDigi) & " รายการ" & " ต่อ นาที "
                MessageBox.Show(sqlStr, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else

                ' Same figures as the Thai text, with English unit words.
                sqlStr = TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย & _
            vbCr & TMsg.รวมเวลา & T_s & " - " & Now & vbCr & "=" & _
            DateDiff(DateInterval.Second, T_s, Now) & " " & TMsg.วินาที & vbCr & "=" & Format(DateDiff(DateInterval.Second, T_s, Now) / 60, CkDigi) & TMsg.นาที & vbCr & ConFigTime(0) & " record " & " /  " & Format(DateDiff(DateInterval.Second, T_s, Now), CkDigi) & " " & TMsg.วินาที & " = " & Format(ConFigTime(0) / DateDiff(DateInterval.Second, T_s, Now), CkDigi) & " record / second " & vbCr & Format(ConFigTime(0) / DateDiff(DateInterval.Second, T_s, Now) * 60, CkDigi) & " record / second "
                MessageBox.Show(sqlStr, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If

        xgp1.Visible = False
        xgp2.Visible = False
        ' Read before _Close; an empty name means the processor wrote no log file.
        Dim GUID_File As String = ckConnTA.GUID_File

        ckConnTA._Close()

        ckTh()

        If GUID_File <> "" Then
            Dim fInfo As New IO.FileInfo(GUID_File)
            If fInfo.Length > 0 Then System.Diagnostics.Process.Start("notepad.exe", GUID_File)
        End If

    End Sub
    ''' <summary>
    ''' For each person in Person, counts distinct TAM_TimeDay WorkDay values in the picked range.
    ''' When the count differs from the number of days, it writes a line to a new text file under
    ''' TmpFileProcess in the startup folder and to the log. The file opens in Notepad only if
    ''' something was written.
    ''' </summary>
    Public Sub CheckProcessDay()
        Dim dEv(3) As Date
        Dim CountProcess As Int32
        Dim c1 As Mydata
        Dim ConFigTime(2) As Long

        ' Counts against the full picked range, not the per-person window Process_ may have
        ' shortened.
        CountProcess = DateAndTime.DateDiff(DateInterval.Day, ccb_S1.Value.Date, ccb_S2.Value.Date) + 1
        ConFigTime(0) = CountProcess * ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Dim path As String = ""


        Try

            ' MkDir throws when the folder already exists; the catch ignores that.
            MkDir(Application.StartupPath & "\TmpFileProcess")
        Catch ex As Exception

        End Try
        ' A new upper-case GUID names the file, so each check writes its own report.
        path = "" & System.Guid.NewGuid.ToString.ToUpper & ""
        path = Application.StartupPath & "\TmpFileProcess\" & path & ".txt"
        ' ReadWrite sharing lets other readers open the file while it is being written.
        Dim fs As New System.IO.FileStream(path, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        Dim sw As New IO.StreamWriter(fs)

        XtraProgressBar1.BarValue = 0
        c1 = New Mydata(adoConn, "", "")

        For Each dr In ds_Table.Tables("Person").Rows
            ConFigTime(1) += CountProcess
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(ConFigTime(1) / ConFigTime(0) * 100)
                XtraProgressBar1.TextBegin = "ตรวจสอบ ข้อมูล ... " & dr("NName")
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = "ตรวจสอบ ข้อมูล ... " & dr("NName")
            End If

            Try
                ds_Table.Tables("CkDateAbsent").Clear()
            Catch ex As Exception

            End Try

            sqlStr = " Select distinct WorkDay FROM   TAM_TimeDay   WHERE    PersonID = " & dr("PersonID") & " and  WorkDay>= '" & ConvertDate(ccb_S1.Value.Date) & "'  and WorkDay <= '" & ConvertDate(ccb_S2.Value.Date) & "'"
            c1.GetDataset(ds_Table, sqlStr, "CkDateAbsent", False)
            ' Example: a 3-day range with only 2 distinct WorkDay values logs 2/3.
            If ds_Table.Tables("CkDateAbsent").Rows.Count <> CountProcess Then
                sw.WriteLine("กรุณาตรวจสอบตรวจสอบ ข้อมูล ... " & dr("NName") & "  Error วันทำงาน ไม่ครบ " & ccb_S1.Value.Date & "-" & ccb_S2.Value.Date & "=" & ds_Table.Tables("CkDateAbsent").Rows.Count & "/" & CountProcess)
                UpdateLogfile("Process Day Error วันทำงาน ไม่ครบ", ccb_S1.Value.Date & "-" & ccb_S2.Value.Date & "", ds_Table.Tables("CkDateAbsent").Rows.Count & "/" & CountProcess, dr("NName") & "")
            End If

            dEv(1) = dEv(1).AddDays(1)
            Application.DoEvents()
        Next

        ' The writer is closed before the size check so its buffered text is in the file.
        sw.Close()
        fs.Close()

        xgp1.Visible = False
        xgp2.Visible = False


        Dim fInfo As New IO.FileInfo(path)
        If fInfo.Length > 0 Then System.Diagnostics.Process.Start("notepad.exe", path)

    End Sub
    ''' <summary>
    ''' Turns the selection options into a WHERE fragment S_W1, adds a pay-type filter, and fills
    ''' Person with NName, PersonID, TypeProcessSalary and CompanyID ordered by company then code.
    ''' Later checks override earlier ones, so RadioButton1's grid conditions replace any fragment
    ''' set above. Process_ and Process_SErver both rely on Person and on the query text left in
    ''' sqlStr.
    ''' </summary>
    Public Sub Load_DataOption()

        Dim S_W1 As String = ""
        If rdb_All.Checked = True Then
            S_W1 = ""

        End If
        ' Equal start and end texts give an equality test, otherwise a BETWEEN on the cmCode
        ' values of the two combos' current rows; group 101 filters PositionCode and any other N
        ' filters PNM_CmbN.CmbNCode, e.g. 2 gives PNM_Cmb2.Cmb2Code.
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 101 Then
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        S_W1 = " and (PNM_Position.PositionCode  =  '" & DirectCast(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "'   ) "
                    Else
                        S_W1 = " and (PNM_Position.PositionCode   between '" & DirectCast(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "' and '" & DirectCast(mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "') "

                    End If
                Else
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        S_W1 = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & DirectCast(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "'   ) "
                    Else
                        S_W1 = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & DirectCast(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "' and '" & DirectCast(mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "') "

                    End If
                End If
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' A comma list in txtEmp takes priority over the combos: A01,A02 becomes PersonCode in
            ' ('A01','A02'), quotes doubled and spaces around items kept.
            If txtEmp.Text <> "" Then

                Dim W_Emp As String = ""
                Dim s_List As String() = txtEmp.Text.Split(",")
                For i As Int32 = 0 To s_List.Length - 1
                    If W_Emp = "" Then
                        W_Emp = "'" & s_List(i).Replace("'", "''") & "'"
                    Else
                        W_Emp = W_Emp & ",'" & s_List(i).Replace("'", "''") & "'"
                    End If

                Next

                S_W1 = " and (PNT_Person.PersonCode in (" & W_Emp & "))"
            Else

                ' Without a list, an end code gives a BETWEEN on the two combo texts; no end code
                ' gives an exact match on the start code.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    S_W1 = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "

                Else
                    S_W1 = " and (PNT_Person.PersonCode = '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "')  "
                End If

            End If
        End If

        If RadioButton1.Checked Then


            S_W1 = _Wh()
        End If

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim sWpcode As String = ""

        ' The pay-type filter applies only when exactly one box is ticked; both or neither means
        ' no filter.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                sWpcode = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                sWpcode = "  and PNT_Person.TypeProcessSalary='M'  "
            End If

        End If
        If Lang = "T" Then
            ' NName is the code, two spaces, title, first and last name in the current language;
            ' Process_ and CheckProcessDay show it in progress text and messages.
            sqlStr = "Select  PNT_Person.PersonCode + '  ' +  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID ,PNT_Person.TypeProcessSalary ,PNT_Person.CompanyID " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & " " & S_W1 & sWpcode

        Else
            sqlStr = "Select  PNT_Person.PersonCode + '  ' +  PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID ,PNT_Person.TypeProcessSalary ,PNT_Person.CompanyID " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & " " & S_W1 & sWpcode

        End If
        sqlStr = sqlStr & " order by PNT_Person.CompanyID, PNT_Person.PersonCode  "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub
    ''' <summary>
    ''' Joins the TmpSelect rows in enumeration order into one bracketed condition, each part being
    ''' S_W(col,0) followed by Ckcol's comparison. The connector between two rows comes from the
    ''' earlier row's Select1 through SqlWord with SqlConnectors, and falls back to OR when that is
    ''' blank. A later row with empty Select1 keeps the previous connector for the next join.
    ''' </summary>
    Public Function _Wh() As String
        Dim w As String = ""
        Dim sw1 As String = ""
        Dim winters As System.Collections.IEnumerator = ds_.Tables("TmpSelect").Rows.GetEnumerator
        Dim dr As DataRow
        Do While winters.MoveNext
            dr = CType(winters.Current, DataRow)
            ' P_ID 1 marks the first row; if that row was deleted, the sw1 = "" branch starts the
            ' condition from whichever row comes first.
            If dr("P_ID") = 1 Then
                sw1 = S_W(dr("col"), 0) & Ckcol(dr)
                If ds_.Tables("TmpSelect").Rows.Count > 1 Then
                    w = SqlWord(dr, "Select1", SqlConnectors)
                    If w.Trim = "" Then
                        w = " OR "
                    End If
                End If
            Else
                If sw1 = "" Then
                    sw1 = S_W(dr("col"), 0) & Ckcol(dr)
                    w = SqlWord(dr, "Select1", SqlConnectors)
                    If w.Trim = "" Then
                        w = " OR "
                    End If
                Else
                    If dr("Select1") & "" = "" Then
                        sw1 = sw1 & " " & w & "  " & S_W(dr("col"), 0) & Ckcol(dr)
                    Else
                        sw1 = sw1 & " " & w & " " & S_W(dr("col"), 0) & Ckcol(dr)
                        w = SqlWord(dr, "Select1", SqlConnectors)
                        If w.Trim = "" Then
                            w = " OR "
                        End If
                    End If
                End If
            End If
        Loop
        ' The return value is set only when at least one condition was built.
        If sw1 <> "" Then
            _Wh = " and ( " & sw1 & " )"
        End If

    End Function
    ''' <summary>
    ''' Builds one row's comparison, wrapping values in S_W(col,2) with quotes doubled: Begin and
    ''' End give BETWEEN, no Select2 gives equality, otherwise SqlWord maps Select2 through
    ''' SqlOperators. E.g. col 1 with A01 and A09 gives " Between 'A01' And  'A09'".
    ''' </summary>
    Public Function Ckcol(ByVal dr As DataRow) As String
        Dim sBegin As String = CStr(dr("Begin") & "").Replace("'", "''")
        Dim sEnd As String = CStr(dr("End") & "").Replace("'", "''")
        If dr("Begin") & "" <> "" And dr("End") & "" <> "" Then
            Ckcol = " Between " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2) & " And  " & S_W(dr("col"), 2) & sEnd & S_W(dr("col"), 2)
        ElseIf dr("Select2") & "" = "" Then
            Ckcol = " = " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2)
        Else
            Ckcol = " " & SqlWord(dr, "Select2", SqlOperators) & " " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2)
        End If
        ' For Col 8 the text True and False is rewritten as 1 and 0.
        If dr("Col") = 8 Then
            Ckcol = Ckcol.Replace("True", "1")
            Ckcol = Ckcol.Replace("False", "0")
        End If
    End Function
    ''' <summary>
    ''' Calls ckTh on close, as Process_ does at the end of a run.
    ''' </summary>
    Private Sub frmProcessDay_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ckTh()

    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp on first use only; later clicks find ckcomboEmp True
    ''' and do nothing.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' Only the From and To columns (indices 2 and 3) load value lists, and only after a condition
    ''' column has been chosen in column 0.
    ''' </summary>
    Private Sub gexLoanDetail_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLoanDetail.DropDown
        'DropDown SErch คอลัมภ์ DropDown
        If Trim(gexLoanDetail.GetValue(0) & "") = "" Then Exit Sub
        Select Case e.Column.Index
            Case 2, 3  'Begin , End
                get_Col(gexLoanDetail.GetValue(0))
        End Select

    End Sub

    ''' <summary>
    ''' Loads distinct values of S_W(i,0) from S_W(i,1) into DataLoad&lt;i&gt; once, then rebinds
    ''' both value dropdowns on every call. For indices 2 to 7 a name column Cmb(i-1)NameT is added
    ''' and shown, e.g. 4 reads PNM_Cmb3.Cmb3Code with Cmb3NameT; other indices show codes only.
    ''' Because ck(i) caches the load, the lists refresh only when the form is opened again.
    ''' </summary>
    Public Sub get_Col(ByVal i As Int32)
        If ck(i) = False Then
            If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 6 Or i = 7 Then
                sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname  ,  Cmb" & (i - 1) & "NameT  as Code FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                gexLoanDetail.DropDowns(1).Columns(1).Visible = True
                gexLoanDetail.DropDowns(2).Columns(1).Visible = True
            Else
                sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            End If

            da_Table.GetDataset(ds_Table, sqlStr, "DataLoad" & i, False)
            DirectCast(gexLoanDetail.DropDowns(1), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            DirectCast(gexLoanDetail.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" & i)

            DirectCast(gexLoanDetail.DropDowns(2), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            DirectCast(gexLoanDetail.DropDowns(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" & i)

            ck(i) = True
        Else
            DirectCast(gexLoanDetail.DropDowns(1), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            DirectCast(gexLoanDetail.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" & i)

            DirectCast(gexLoanDetail.DropDowns(2), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            DirectCast(gexLoanDetail.DropDowns(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" & i)
        End If
    End Sub

    ''' <summary>
    ''' Only sets ckStop and swaps the buttons; the local loop sees the flag after its current day,
    ''' the server loop on its next pass.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Lang = "T" Then
            If MessageBox.Show("คุณต้องการหยุดการประมวลผลใช่หรือไม่  ระบบทำการประมวลเรียงตามรหัสพนักงาน ได้ทำการประมวลผลมาถึง รหัส  " & personcode_Process(0), TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        Else
            If MessageBox.Show("do you want stop processing ? Program process order by empoyee code." & vbCr & "Now processing empoyee code  " & personcode_Process(0), TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        End If

        ckStop = True
        Button1.Visible = True
        Button3.Visible = False
    End Sub

    Private Sub txtEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' Server run: sets the mode, then goes through the same BtClick checks as a local run.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSerVER.Click
        cktypeProcessToserver = 1


        BtClick()


    End Sub

End Class
