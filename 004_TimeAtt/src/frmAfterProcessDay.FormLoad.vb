' Sets up a time-attendance grid screen when its form loads. A single Load handler reads login
' settings from M_Declared.LoginTime, mostly TypeProcess, and from them sets permissions, the
' default date range, which menus and toolbar buttons show, the drop-down data sources, and which
' gexTime columns exist and what they are called. Control runs top to bottom through independent
' If blocks and two Select Case statements, so when several conditions touch the same menu item,
' caption or DropDowns(2) binding, the last write wins. The DataLoad table in ds_DataLoad is
' rolled back and rebound partway through. Most extra columns are then added with a probe-then-add
' idiom, so the first branch that creates a key fixes its caption. ds_Table and da_Table are
' shared by every block that loads lookup tables for the drop-downs.
Imports System.Data.SqlClient
Imports System.Data
Imports Janus.Windows.GridEX
Imports System.Threading
Imports Microsoft.Office.Interop.Excel
Imports Janus.Windows.CalendarCombo
Imports ClosedXML.Excel
Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Handles the form's Load event and shapes the whole screen from login settings. Order matters
    ''' throughout: many settings are written more than once by separate blocks, and the later write
    ''' stays. Most lookups of possibly missing columns are wrapped in Try and ignored on failure.
    ''' Many other lines are not wrapped, and an exception from one of them ends the handler early,
    ''' leaving every later step undone.
    ''' </summary>
    Private Sub frmAfterProcessDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Menu permission checks apply only when Type_OpenMenu is 1; otherwise Button1 keeps its
        ' designer state. An exception from Ck_MENU_VADE is swallowed, which also leaves Button1
        ' as designed rather than disabling it.
        If M_Declared.LoginTime.Type_OpenMenu = 1 Then
            Try
                Button1.Enabled = M_Declared.LoginTime.Ck_MENU_VADE("127", "V")
            Catch ex As Exception

            End Try
        End If
        ' Resets ckcomboEmp to False at the start of loading, before any of the helper calls below
        ' run.
        ckcomboEmp = False

        ' The main form's caption becomes the TMsg system name followed by this screen's TMsg name
        ' in square brackets.
        ModulBut.FMain.Text = ModulClass.TMsg.ระบบเวลา + "[" + ModulClass.TMsg.ตรวจสอบข้อมูลหลังการประมวลผลวันทำงาน + "]"

        ' Moves the tree grid into the container of the first ButtonBar group and docks it to fill
        ' that space. Groups(0) must exist, because nothing here catches a failure.
        ButtonBar1.Groups(0).ContainerControl.Controls.Add(gexTree)
        gexTree.Dock = DockStyle.Fill
        ' The default query range starts fifteen days before the current moment and ends now. Now
        ' carries the time of day, so a load at 09:30 gives a start at 09:30 fifteen days earlier,
        ' not at midnight.
        ccbStart.Value = Now.AddDays(-15)
        ccbEnd.Value = Now
        ' LoadNavigation, CkloadData and AddConditionalFormatting run before setFormat and the
        ' layout restore. Anything they set on gexTime can therefore be replaced by the
        ' assignments further down.
        LoadNavigation()
        CkloadData()
        AddConditionalFormatting()

        setFormat()
        ' The six menu texts come from the L_Cmb1 to L_Cmb6 settings in order: MenuItem3 shows
        ' L_Cmb1 and MenuItem8 shows L_Cmb6.
        MenuItem3.Text = M_Declared.LoginTime.L_Cmb1
        MenuItem4.Text = M_Declared.LoginTime.L_Cmb2
        MenuItem5.Text = M_Declared.LoginTime.L_Cmb3
        MenuItem6.Text = M_Declared.LoginTime.L_Cmb4
        MenuItem7.Text = M_Declared.LoginTime.L_Cmb5
        MenuItem8.Text = M_Declared.LoginTime.L_Cmb6
        ' The saved layout is keyed by the form's Name. Every caption, visibility and column
        ' change in the rest of this handler runs after it, so where both touch the same column,
        ' the later assignment here is what stays.
        EXGrid.LoadSavedLayout(gexTime, Me.Name)
        LoadGx()
        ' The dataset returned by TAM_TypeOTExIN replaces ds_Table. The next line binds DropDown2
        ' by name to a table called TAM_TypeOTExIN, so the returned dataset must contain a table
        ' with exactly that name. Later blocks add PNM_Cmb and TAM_GroupProduct tables to the same
        ' ds_Table.
        ds_Table = LoadTableMaster.TAM_TypeOTExIN(ds_Table)
        gexTime.DropDowns("DropDown2").SetDataBinding(ds_Table, "TAM_TypeOTExIN")

        '//Symbol or Captions
        gexTime.RootTable.Columns("S_OTH1").Caption = ModulClass.TMsg.โอที + " " + M_Declared.LoginTime.OT1
        ' Each OT caption is the TMsg OT prefix, a space, then the matching OT setting. For
        ' example, with OT2 set to 1.5, the S_OTH2 header reads the prefix followed by " 1.5".
        gexTime.RootTable.Columns("S_OTH2").Caption = ModulClass.TMsg.โอที + " " + M_Declared.LoginTime.OT2
        gexTime.RootTable.Columns("S_OTH3").Caption = ModulClass.TMsg.โอที + " " + M_Declared.LoginTime.OT3
        gexTime.RootTable.Columns("S_OTH4").Caption = ModulClass.TMsg.โอที + " " + M_Declared.LoginTime.OT4
        gexTime.RootTable.Columns("S_OTH5").Caption = ModulClass.TMsg.โอที + " " + M_Declared.LoginTime.OT5
        ' The Special columns are offset by one from the settings: Special2 shows Name_Special1,
        ' Special3 shows Name_Special2, and Special4 shows Name_Special3. Only the Special2
        ' assignment is unguarded. The other two sit in their own Try blocks, so a missing column
        ' is skipped silently.
        gexTime.RootTable.Columns("Special2").Caption = M_Declared.LoginTime.Name_Special1
        Try
            gexTime.RootTable.Columns("Special3").Caption = M_Declared.LoginTime.Name_Special2
        Catch ex As Exception

        End Try
        Try
            gexTime.RootTable.Columns("Special4").Caption = M_Declared.LoginTime.Name_Special3
        Catch ex As Exception

        End Try
        ' S_OTH6 gets a fixed caption for this TypeProcess. Cases 195 and 274 further down write
        ' their own captions on the same column.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
            gexTime.RootTable.Columns("S_OTH6").Caption = "เวลาคลาดเคลื่อน"
        End If
        ' SetToolsBar receives the menubar, a fixed pattern of thirteen Boolean flags and
        ' Ck_codeMenu. What each flag position controls is decided inside SetToolsBar.
        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)
        ' MenuItem28 is hidden for every TypeProcess except the P21 member. The Company.Garvoria
        ' case in the final Select Case shows it again with its own text.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P21_Brilanix_Food_Product Then
            MenuItem28.Visible = False
        End If
        ' GroupBy is set to Cmb1NameT on every load. SetGroup is called only when ckGroupbyCompany
        ' is 0; with any other value that call is skipped.
        GroupBy = "Cmb1NameT"
        If ckGroupbyCompany = 0 Then
            SetGroup()
        End If
        ' TypeProcess 6 runs RSP. This is the first of many checks that compare TypeProcess with a
        ' plain number rather than an EmName_VB member.
        If M_Declared.LoginTime.TypeProcess = 6 Then RSP()
        ' This block addresses columns 35 to 37 by position, so inserting or removing a root
        ' column before them changes which column gets hidden or relabelled. Any exception inside,
        ' such as an index or key that does not exist, jumps to DELGX and skips every remaining
        ' step of the block.
        Try
            If M_Declared.LoginTime.Type_OpenOTHoTel = 0 Then
                gexTime.RootTable.Columns(35).Visible = False
            End If
            If M_Declared.LoginTime.TypeProcess = 17 Then
                gexTime.RootTable.Columns(36).Visible = True
                gexTime.RootTable.Columns(37).Visible = True
            End If
            ' Column 36 can be relabelled by up to three of the checks that follow. They run in
            ' order, and the last true one decides the caption. For example, TypeProcess 20 with
            ' Type_PayselectOT = 1 first gets the caption set here, then the one written two
            ' checks below.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.Type_PayselectOT = 1 Then
                gexTime.RootTable.Columns(36).Visible = True
                gexTime.RootTable.Columns(36).Caption = "ไม่จ่ายโอที"
            End If
            If M_Declared.LoginTime.TypeProcess = 20 Or M_Declared.LoginTime.TypeProcess = 22 Or M_Declared.LoginTime.TypeProcess = 112 Then
                gexTime.RootTable.Columns(36).Visible = True
                gexTime.RootTable.Columns(36).Caption = "สะสมวันหยุด"

            End If
            ' Type_LeaveOT = 1 writes the same caption as the 20/22/112 check, so either condition
            ' alone is enough to show column 36 with it.
            If M_Declared.LoginTime.Type_LeaveOT = 1 Then
                gexTime.RootTable.Columns(36).Visible = True
                gexTime.RootTable.Columns(36).Caption = "สะสมวันหยุด"

            End If
            ' H_real keeps its loaded state only for TypeProcess 28. Every other value hides it
            ' and also gives it a caption, which appears only if something later makes the column
            ' visible again.
            If M_Declared.LoginTime.TypeProcess <> 28 Then
                gexTime.RootTable.Columns("H_real").Visible = False
                gexTime.RootTable.Columns("H_real").Caption = "จำนวนชั่วโมงจ่ายเบี้ยเลี้ยง"
            End If
            ' OTP1 to OTP6 stay as loaded only for TypeProcess 32; every other value hides all
            ' six.
            If M_Declared.LoginTime.TypeProcess <> 32 Then
                gexTime.RootTable.Columns("OTP1").Visible = False
                gexTime.RootTable.Columns("OTP2").Visible = False
                gexTime.RootTable.Columns("OTP3").Visible = False
                gexTime.RootTable.Columns("OTP4").Visible = False
                gexTime.RootTable.Columns("OTP5").Visible = False
                gexTime.RootTable.Columns("OTP6").Visible = False

            End If
        Catch ex As Exception
            ' DELGX is the recovery step for any failure in the positional column block above. The
            ' handler carries on normally after it.
            DELGX()
        End Try
        ' MenuItem30 stays as designed only for 45 and 76 here. Type_CaseProgram = 1 shows it
        ' again further down, and Ck_TypeProgram_Telrovik_Hotel = 2 hides it after that, so the later
        ' check wins.
        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then

        Else
            MenuItem30.Visible = False
        End If
        ' MenuItem32 is kept only for TypeProcess 46, and MenuItem36 further down only for 51; all
        ' other values hide them.
        If M_Declared.LoginTime.TypeProcess <> 46 Then
            MenuItem32.Visible = False
        End If
        ' For TypeProcess 41, MenuItem33 keeps its state and MenuItem50 is shown. For every other
        ' value MenuItem33 is hidden here, but the Shutdown check right after can show it again.
        If M_Declared.LoginTime.TypeProcess <> 41 Then
            MenuItem33.Visible = False
        Else
            MenuItem50.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess <> 51 Then
            MenuItem36.Visible = False
        End If
        ' Type_Shutdown75 = 1 or TypeProcess 14 shows MenuItem33 again even if the check above hid
        ' it. With money display on, a Pay_Shutdown column is ensured; with it off, that column is
        ' hidden if present and the failure is ignored if not.
        If M_Declared.LoginTime.Type_Shutdown75 = 1 Or M_Declared.LoginTime.TypeProcess = 14 Then
            MenuItem33.Visible = True
            If M_Declared.LoginTime.S_ckMoney = True Then
                Try
                    ' The empty If exists only to read Key as an existence test. Any exception
                    ' from that lookup lands in the Catch, which is the add path. When the column
                    ' is already present, nothing at all is changed. The same probe-then-add idiom
                    ' recurs for many columns below, so the first branch that creates a key
                    ' decides its caption and style.
                    If gexTime.Tables(0).Columns("Pay_Shutdown").Key <> "Pay_Shutdown" Then
                    End If
                Catch ex As Exception
                    ' The new column's key, caption and DataMember are all Pay_Shutdown, which
                    ' ties it to the DataLoad field of that name when the grid is rebound below.
                    gexTime.Tables(0).Columns.Add("Pay_Shutdown")
                    gexTime.Tables(0).Columns("Pay_Shutdown").Caption = "Pay_Shutdown"
                    gexTime.Tables(0).Columns("Pay_Shutdown").DataMember = "Pay_Shutdown"
                End Try
            Else
                Try
                    gexTime.Tables(0).Columns("Pay_Shutdown").Visible = False
                Catch ex As Exception

                End Try

            End If
        End If
        ' Special1's caption is rewritten by several TypeProcess branches in this handler. None of
        ' those writes is guarded, so the column must exist whenever one of them matches.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            gexTime.Tables(0).Columns("Special1").Caption = "ค่าพาหนะ"

        End If
        ' Without add rights on menu 124 (checked only when Type_OpenMenu is 1), the four clock
        ' columns become read-only. False converts to 0, the same EditType value every column
        ' added below receives. This check is not wrapped, so unlike the menu 127 check at the
        ' top, an exception here ends the handler.
        If M_Declared.LoginTime.Type_OpenMenu = 1 Then
            If M_Declared.LoginTime.Ck_MENU_VADE("124", "A") = False Then
                gexTime.Tables(0).Columns("TimeIN").EditType = False
                gexTime.Tables(0).Columns("TimeOut_Break").EditType = False
                gexTime.Tables(0).Columns("TimeIn_Break").EditType = False
                gexTime.Tables(0).Columns("Timeout").EditType = False
            End If
        End If

        ' PictureBox4 is hidden unless TypeProcess is 71. The P21 check further down shows it
        ' again, so it can end up visible for either value.
        If M_Declared.LoginTime.TypeProcess <> 71 Then
            PictureBox4.Visible = False
        End If
        ' Value 107 changes only the header of the early-out column; its visibility stays as
        ' loaded.
        If M_Declared.LoginTime.TypeProcess = 107 Then
            gexTime.Tables(0).Columns("S_Beforce_TimeOut_Cut").Caption = "Authorized early out"
        End If

        ' Detach, roll back, rebind. RejectChanges discards every change to DataLoad since its
        ' last AcceptChanges: added rows are removed and edited rows are restored. The table must
        ' already exist in ds_DataLoad. DataTableCollection returns Nothing for an unknown name,
        ' and this line is not guarded.
        gexTime.DataSource = Nothing
        ds_DataLoad.Tables("DataLoad").RejectChanges()
        ' The grid is rebound before most of the column additions below. Those columns are
        ' therefore created on a grid already bound to DataLoad, and each is tied to a field
        ' through the DataMember it is given.
        gexTime.SetDataBinding(ds_DataLoad, "DataLoad")

        ' QuateRio runs only for TypeProcess 115, after the rebind has completed.
        If M_Declared.LoginTime.TypeProcess = 115 Then
            QuateRio()

        End If


        ' OTA and OTB are hidden for every value except 116, which keeps both as loaded.
        ' TypeProcess 14 then shows OTA again with its own caption, so 14 ends with OTA visible
        ' and OTB hidden.
        If M_Declared.LoginTime.TypeProcess <> 116 Then
            gexTime.Tables(0).Columns("OTA").Visible = False
            gexTime.Tables(0).Columns("OTB").Visible = False

        End If

        ' The Else hides MenuItem37 for every value except 14. Case 136 further down shows it
        ' again with new text.
        If M_Declared.LoginTime.TypeProcess = 14 Then
            gexTime.Tables(0).Columns("OTA").Caption = "ค่าทักษะ"
            gexTime.Tables(0).Columns("OTA").Visible = True
        Else
            MenuItem37.Visible = False
        End If


        ' MenuItem39 is hidden for every value except the P102 member. It is shown again later for
        ' TypeProcess 174, for Ck_Costcenter = 1 and for the P244 member; the last two also change
        ' its text. The P244 text is written after the cost-center text, so when both apply, the
        ' P244 text stays.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P102_Velranex Then
            MenuItem39.Visible = False
        End If

        ' Same existence probe as above, except that Key is stored in a local that is never read;
        ' only the exception matters. A newly added Note_SPS column shows its text in red.
        If M_Declared.LoginTime.TypeProcess = 130 Then
            'Note_SPS
            Try
                Dim tmp_1 As Object = gexTime.Tables(0).Columns("Note_SPS").Key
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("Note_SPS")
                gexTime.Tables(0).Columns("Note_SPS").Caption = "Memo/บันทึกช่วยจำ"
                gexTime.Tables(0).Columns("Note_SPS").DataMember = "Note_SPS"
                gexTime.Tables(0).Columns("Note_SPS").CellStyle.ForeColor = Color.Red
            End Try
        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then
            gexTime.Tables(0).Columns("Special1").Caption = "ค่าเชื่อม"
        End If

        ' Each of these single caption changes belongs to one TypeProcess value: Day_Wages for 138
        ' and Day_Food for 165. Neither is guarded, so the column must exist.
        If M_Declared.LoginTime.TypeProcess = 138 Then
            gexTime.Tables(0).Columns("Day_Wages").Caption = "ค่ารถ"
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            PictureBox4.Visible = True
        End If
        ' Add_Cyretix and Add_DRAVOFEN run only for their own TypeProcess values. Value 174 also
        ' shows MenuItem39 again further down.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
            Add_Cyretix()
        End If

        If M_Declared.LoginTime.TypeProcess = 174 Then
            Add_DRAVOFEN()

        End If

        If M_Declared.LoginTime.TypeProcess = 165 Then
            gexTime.Tables(0).Columns("Day_Food").Caption = "ค่าเวร"

        End If

        ' For the P166 member, MenuItem40 keeps its state and the machine clock columns are shown
        ' inside a Try, so missing columns are ignored. All other values hide MenuItem40. The P176
        ' branch later hides the same two columns without a Try.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P166_Welbezo Then
            MenuItem40.Visible = False
        Else
            Try
                gexTime.Tables(0).Columns("Machine_In").Visible = True
                gexTime.Tables(0).Columns("Machine_Out").Visible = True
            Catch ex As Exception

            End Try

        End If

        ' T1 to T4 are forced visible on every load, whatever the settings. MenuItem41 is then
        ' hidden for every value except 173; the P281 case in the final Select shows it again with
        ' its own text.
        T1.Visible = True
        T2.Visible = True
        T3.Visible = True
        T4.Visible = True
        If M_Declared.LoginTime.TypeProcess <> 173 Then
            MenuItem41.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 174 Then
            MenuItem39.Visible = True
        End If
        ' CheckShow and LoadLang run at this midpoint. Every caption written after them, including
        ' those of all the columns added below, is set later than anything these two calls do.
        CheckShow()
        LoadLang()
        ' Hierarchical is switched off, yet several branches below still configure
        ' RootTable.ChildTables(0). Those lines assume the child table exists, and only the P176
        ' lines are guarded, so without it the load stops at the first such line.
        gexTime.Hierarchical = False
        ' With cost centers on, or for the P252 member, the shared DropDowns(2) is bound to the
        ' PNM_Cmb table whose number is iCm_Cost, and the child OT headers are set.
        If M_Declared.LoginTime.Ck_Costcenter = 1 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            CkworkCenter.Visible = True

            ' The Clear sits in a Try because on a first fill the table is not yet in ds_Table:
            ' Tables returns Nothing and Clear throws. When the table does exist, its old rows are
            ' emptied before the refill.
            Try
                ds_Table.Tables("PNM_Cmb" & M_Declared.LoginTime.iCm_Cost).Clear()
            Catch ex As Exception

            End Try
            ' With iCm_Cost = 3, the query reads Cmb3ID as ID and Cmb3NameT as P_Name from
            ' PNM_Cmb3 into a table named PNM_Cmb3. Every source bound to DropDowns(2) in this
            ' handler is aliased to ID and P_Name, so each offers the same two column names
            ' whichever table ends up bound last.
            da_Table.GetDataset(ds_Table, "select Cmb" & M_Declared.LoginTime.iCm_Cost & "ID as ID ,Cmb" & M_Declared.LoginTime.iCm_Cost & "NameT as P_Name  from PNM_Cmb" & M_Declared.LoginTime.iCm_Cost, "PNM_Cmb" & M_Declared.LoginTime.iCm_Cost, False)
            gexTime.DropDowns(2).SetDataBinding(ds_Table, "PNM_Cmb" & M_Declared.LoginTime.iCm_Cost)
            ' The child table's OT hour headers take the bare OT settings, without the TMsg prefix
            ' used on the root OT columns.
            gexTime.RootTable.ChildTables(0).Columns("OT1H").Caption = M_Declared.LoginTime.OT1
            gexTime.RootTable.ChildTables(0).Columns("OT2H").Caption = M_Declared.LoginTime.OT2
            gexTime.RootTable.ChildTables(0).Columns("OT3H").Caption = M_Declared.LoginTime.OT3
            gexTime.RootTable.ChildTables(0).Columns("OT4H").Caption = M_Declared.LoginTime.OT4
            gexTime.RootTable.ChildTables(0).Columns("OT5H").Caption = M_Declared.LoginTime.OT5
        End If

        ' The P118 member binds DropDowns(2) to TAM_GroupProduct2 instead, with the same ID and
        ' P_Name aliases. It also hides the LeaveD, LeaveI, Absent, Late, Beforce, S1, S2, InCom1
        ' and InCom2 child columns, none of them guarded.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P118_J8 Then
            CkworkCenter.Visible = True
            Try
                ds_Table.Tables("TAM_GroupProduct2").Clear()
            Catch ex As Exception

            End Try
            da_Table.GetDataset(ds_Table, "select TAM_GroupProduct2ID as ID , Name_ as P_Name  from TAM_GroupProduct2", "TAM_GroupProduct2", False)
            gexTime.DropDowns(2).SetDataBinding(ds_Table, "TAM_GroupProduct2")
            gexTime.RootTable.ChildTables(0).Columns("OT1H").Caption = M_Declared.LoginTime.OT1
            gexTime.RootTable.ChildTables(0).Columns("OT2H").Caption = M_Declared.LoginTime.OT2
            gexTime.RootTable.ChildTables(0).Columns("OT3H").Caption = M_Declared.LoginTime.OT3
            gexTime.RootTable.ChildTables(0).Columns("OT4H").Caption = M_Declared.LoginTime.OT4

            gexTime.RootTable.ChildTables(0).Columns("OT5H").Caption = M_Declared.LoginTime.OT5
            gexTime.RootTable.ChildTables(0).Columns("LeaveD").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("LeaveI").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("Absent").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("Late").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("Beforce").Visible = False

            gexTime.RootTable.ChildTables(0).Columns("S1").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("S2").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("InCom1").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("InCom2").Visible = False


        End If

        ' The P241 member uses the same TAM_GroupProduct2 source as P118 but hides only S1, S2,
        ' InCom1 and InCom2, keeping the leave and absence child columns.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P241_Jobbyproject Then
            CkworkCenter.Visible = True
            Try
                ds_Table.Tables("TAM_GroupProduct2").Clear()
            Catch ex As Exception

            End Try
            da_Table.GetDataset(ds_Table, "select TAM_GroupProduct2ID as ID , Name_ as P_Name  from TAM_GroupProduct2", "TAM_GroupProduct2", False)
            gexTime.DropDowns(2).SetDataBinding(ds_Table, "TAM_GroupProduct2")
            ' After the fill, a row with ID 0 and a fixed caption is appended to the in-memory
            ' table, so the drop-down always offers an ID 0 entry. The row is added only to
            ' ds_Table; nothing here writes it back to the database.
            Dim newRow As DataRow = ds_Table.Tables("TAM_GroupProduct2").NewRow
            newRow("ID") = 0
            newRow("P_Name") = "ส่วนกลาง"
            ds_Table.Tables("TAM_GroupProduct2").Rows.Add(newRow)


            gexTime.RootTable.ChildTables(0).Columns("OT1H").Caption = M_Declared.LoginTime.OT1
            gexTime.RootTable.ChildTables(0).Columns("OT2H").Caption = M_Declared.LoginTime.OT2
            gexTime.RootTable.ChildTables(0).Columns("OT3H").Caption = M_Declared.LoginTime.OT3
            gexTime.RootTable.ChildTables(0).Columns("OT4H").Caption = M_Declared.LoginTime.OT4
            gexTime.RootTable.ChildTables(0).Columns("OT5H").Caption = M_Declared.LoginTime.OT5

            gexTime.RootTable.ChildTables(0).Columns("S1").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("S2").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("InCom1").Visible = False
            gexTime.RootTable.ChildTables(0).Columns("InCom2").Visible = False

        End If


        ' Unlike the Shutdown block above, the caption and DataMember here are set outside the
        ' Catch. They therefore apply whether the column was just added or already existed, for
        ' example from the Type_Shutdown75 block, whose caption this one replaces.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P59_Mission Then
            If M_Declared.LoginTime.S_ckMoney = True Then
                Try
                    If gexTime.Tables(0).Columns("Pay_Shutdown").Key <> "Pay_Shutdown" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Pay_Shutdown")
                End Try
                gexTime.Tables(0).Columns("Pay_Shutdown").Caption = "หักได้รับค่าจ้างไม่เต็มวัน"
                gexTime.Tables(0).Columns("Pay_Shutdown").DataMember = "Pay_Shutdown"
            End If


        End If

        ' With cost centers on, MenuItem39 is shown and retitled; the P244 branch further down
        ' writes its own text later.
        If M_Declared.LoginTime.Ck_Costcenter = 1 Then
            MenuItem39.Visible = True
            MenuItem39.Text = "การยืมคน ข้ามหน่วยงาน"
        End If

        ' TypeProcess 198 is handled in two places: this line shows MenuItem42, and a block
        ' further down adds four extra columns.
        If M_Declared.LoginTime.TypeProcess = 198 Then
            MenuItem42.Visible = True
        End If
        ' For the P176 member, the root Machine_In and Machine_Out columns are hidden without a
        ' guard. The child-table changes share one Try, so a missing S1 also skips the InCom lines
        ' after it. MenuItem44 keeps its state only here; the Else hides it for every other value.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            gexTime.Tables(0).Columns("Special1").Caption = "เงินจูงใจพนักงาน"
            gexTime.Tables(0).Columns("Day_Special").Caption = "เงินพิเศษ (2)"
            gexTime.Tables(0).Columns("Machine_In").Visible = False
            gexTime.Tables(0).Columns("Machine_Out").Visible = False
            Try
                gexTime.Tables(0).ChildTables(0).Columns("S1").Caption = "ค่าความร้อน"
                gexTime.Tables(0).ChildTables(0).Columns("S1").Width = 100

                gexTime.Tables(0).ChildTables(0).Columns("InCom2").Visible = True
                gexTime.Tables(0).ChildTables(0).Columns("InCom1").Visible = True

            Catch ex As Exception

            End Try

            MenuItem42.Visible = True
        Else
            MenuItem44.Visible = False

        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P202_DRAVIVIO Then
            gexTime.Tables(0).Columns("Special1").Caption = "รายการหัก"
        End If
        ' These four columns get new keys tmp_1 to tmp_4 but are bound to the machine clock
        ' fields: tmp_1 reads Machine_In, tmp_2 Machine_Out, tmp_3 Machine_OutBreak and tmp_4
        ' Machine_inBreak. They are added without the existence probe used elsewhere, and all are
        ' read-only, width 100, with Linen cells.
        If M_Declared.LoginTime.TypeProcess = 198 Then
            gexTime.Tables(0).Columns.Add("tmp_1")
            gexTime.Tables(0).Columns("tmp_1").Caption = "เวลาขอค่าความร้อน"
            gexTime.Tables(0).Columns("tmp_1").DataMember = "Machine_In"
            gexTime.Tables(0).Columns("tmp_1").EditType = 0
            gexTime.Tables(0).Columns("tmp_1").Width = 100
            gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("tmp_2")
            gexTime.Tables(0).Columns("tmp_2").Caption = "ความร้อน(ก่อนเริ่มงาน)"
            gexTime.Tables(0).Columns("tmp_2").DataMember = "Machine_Out"
            gexTime.Tables(0).Columns("tmp_2").EditType = 0
            gexTime.Tables(0).Columns("tmp_2").Width = 100
            gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("tmp_3")
            gexTime.Tables(0).Columns("tmp_3").Caption = "ความร้อน(ปกติ)"
            gexTime.Tables(0).Columns("tmp_3").DataMember = "Machine_OutBreak"
            gexTime.Tables(0).Columns("tmp_3").EditType = 0
            gexTime.Tables(0).Columns("tmp_3").Width = 100
            gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.Linen

            gexTime.Tables(0).Columns.Add("tmp_4")
            gexTime.Tables(0).Columns("tmp_4").Caption = "ความร้อน(หลังเลิกงาน)"
            gexTime.Tables(0).Columns("tmp_4").DataMember = "Machine_inBreak"
            gexTime.Tables(0).Columns("tmp_4").EditType = 0
            gexTime.Tables(0).Columns("tmp_4").Width = 100
            gexTime.Tables(0).Columns("tmp_4").CellStyle.BackColor = Color.Linen


        End If

        ' The P204 member adds Day_MemoE without probing first, at width 300. The P230 branch and
        ' cases 75 and 375 below add the same key with the probe.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Then
            gexTime.Tables(0).Columns.Add("Day_MemoE")
            gexTime.Tables(0).Columns("Day_MemoE").Caption = "เวลาพัก"
            gexTime.Tables(0).Columns("Day_MemoE").DataMember = "Day_MemoE"
            gexTime.Tables(0).Columns("Day_MemoE").EditType = 0
            gexTime.Tables(0).Columns("Day_MemoE").Width = 300
        End If

        ' TypeProcess 195 relabels S_OTH6 and OTH6B, widens S_OTH6, and shows Button4.
        If M_Declared.LoginTime.TypeProcess = 195 Then
            gexTime.Tables(0).Columns("S_OTH6").Caption = "ชม OT x แรง"
            gexTime.Tables(0).Columns("S_OTH6").Width = 100
            gexTime.Tables(0).Columns("OTH6B").Caption = "ค่าแรง OT"
            Button4.Visible = True
        End If

        ' Ck_TransferCMID = 1 is tested twice: here to show MenuItem43, and again below to add the
        ' CM2_User column and rebind the shared drop-down.
        If M_Declared.LoginTime.Ck_TransferCMID = 1 Then
            MenuItem43.Visible = True
        End If

        ' For 186, tmp_1 is probed and added with its own caption. A later branch that probes
        ' tmp_1 leaves this caption in place, because the key then already exists.
        If M_Declared.LoginTime.TypeProcess = 186 Then
            Try
                If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_1")
                gexTime.Tables(0).Columns("tmp_1").Caption = "สายหักเงินเป็นบาท"
                gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                gexTime.Tables(0).Columns("tmp_1").EditType = 0
                gexTime.Tables(0).Columns("tmp_1").Width = 100
                gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
            End Try

        End If
        ' The CM2_User column is linked to the DropDowns(2) object by reference, and that
        ' drop-down is then rebound to the PNM_Cmb table numbered by Shift_TAM_Work_requestCMID.
        ' This rebind comes after the cost-center and product-group bindings above, so when
        ' several apply, this source replaces them, unless the P244 branch or the P290 case
        ' rebinds it again later.
        If M_Declared.LoginTime.Ck_TransferCMID = 1 Then
            Try
                If gexTime.Tables(0).Columns("CM2_User").Key <> "CM2_User" Then
                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("CM2_User")
                gexTime.Tables(0).Columns("CM2_User").Caption = "Allocate Cost"
                gexTime.Tables(0).Columns("CM2_User").DataMember = "CM2_User"
                gexTime.Tables(0).Columns("CM2_User").EditType = 0
                gexTime.Tables(0).Columns("CM2_User").Width = 200
                gexTime.Tables(0).Columns("CM2_User").CellStyle.BackColor = Color.PeachPuff
                gexTime.Tables(0).Columns("CM2_User").DropDown = gexTime.DropDowns(2)
            End Try

            Try
                ds_Table.Tables("PNM_Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID).Clear()
            Catch ex As Exception

            End Try
            ' With Shift_TAM_Work_requestCMID = 5, the query reads Cmb5ID and Cmb5NameT from
            ' PNM_Cmb5 into a table of the same name, which the guarded step above has emptied if
            ' it already existed.
            da_Table.GetDataset(ds_Table, "select Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID & "ID as ID ,Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID & "NameT as P_Name  from PNM_Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID, "PNM_Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID, False)
            gexTime.DropDowns(2).SetDataBinding(ds_Table, "PNM_Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID)


        End If
        ' For 213, Special1 is hidden when money display is off and relabelled otherwise. The two
        ' added columns are not probed. tmp_7X is a separate key bound to field tmp_7, so it does
        ' not clash with the tmp_7 key the P166 branch adds.
        If M_Declared.LoginTime.TypeProcess = 213 Then
            If M_Declared.LoginTime.S_ckMoney = False Then
                gexTime.Tables(0).Columns("Special1").Visible = False
            Else
                gexTime.Tables(0).Columns("Special1").Caption = "เงินวันอาทิตย์"
            End If

            gexTime.Tables(0).Columns.Add("tmp_8X")
            gexTime.Tables(0).Columns("tmp_8X").Caption = "รวมเวลาวันอาทิตย์"
            gexTime.Tables(0).Columns("tmp_8X").DataMember = "tmp_8X"
            gexTime.Tables(0).Columns("tmp_8X").EditType = 0
            gexTime.Tables(0).Columns("tmp_8X").Width = 100

            gexTime.Tables(0).Columns.Add("tmp_7X")
            gexTime.Tables(0).Columns("tmp_7X").Caption = "xRate"
            gexTime.Tables(0).Columns("tmp_7X").DataMember = "tmp_7"
            gexTime.Tables(0).Columns("tmp_7X").EditType = 0
            gexTime.Tables(0).Columns("tmp_7X").Width = 50
        End If

        ' MPTA1 becomes visible only for TypeProcess 144.
        If M_Declared.LoginTime.TypeProcess = 144 Then
            MPTA1.Visible = True
        End If

        ' This check compares against the TypeProcess type rather than EmName_VB; like several
        ' others, it only relabels Special1.
        If M_Declared.LoginTime.TypeProcess = TypeProcess.Dalbeza Then
            gexTime.Tables(0).Columns("Special1").Caption = "เงินวันเสาร์"


        End If


        ' For 219, tmp_8 is ensured first, so the format condition below has a column to
        ' reference.
        If M_Declared.LoginTime.TypeProcess = 219 Then
            Try
                If gexTime.Tables(0).Columns("tmp_8").Key <> "tmp_8" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("tmp_8")
                gexTime.Tables(0).Columns("tmp_8").Caption = "OT Special(Minute)"
                gexTime.Tables(0).Columns("tmp_8").DataMember = "tmp_8"
                gexTime.Tables(0).Columns("tmp_8").EditType = 0
                gexTime.Tables(0).Columns("tmp_8").Width = 100
                gexTime.Tables(0).Columns("tmp_8").CellStyle.BackColor = Color.Linen

            End Try

            ' Turns tmp_8's text white on rows where its value equals the string "0". The
            ' condition is added even when the column already existed. The conditions in the OT
            ' block below compare against the number 0 instead.
            Dim StyleFC5 As GridEXFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("tmp_8"), Janus.Windows.GridEX.ConditionOperator.Equal, "0")
            StyleFC5.TargetColumn = gexTime.RootTable.Columns("tmp_8")
            StyleFC5.FormatStyle.ForeColor = Color.White
            gexTime.RootTable.FormatConditions.Add(StyleFC5)

        End If

        ' CkTimeinout_OT = 1 relabels the four clock columns with TMsg captions and colors the
        ' break columns navy. It also ensures two OT break columns, an OT lateness column and two
        ' hidden ID columns. The four caption lines are not guarded, so the clock columns must
        ' exist.
        If M_Declared.LoginTime.CkTimeinout_OT = 1 Then
            gexTime.Tables(0).Columns("TimeIN").Caption = ModulClass.TMsg.เวลาเข้างาน
            gexTime.Tables(0).Columns("TimeOut_Break").Caption = ModulClass.TMsg.เวลาเริ่มพัก
            gexTime.Tables(0).Columns("TimeOut_Break").CellStyle.ForeColor = Color.Navy
            gexTime.Tables(0).Columns("TimeIn_Break").Caption = ModulClass.TMsg.เวลาสิ้นสุดพัก
            gexTime.Tables(0).Columns("TimeIn_Break").CellStyle.ForeColor = Color.Navy
            gexTime.Tables(0).Columns("Timeout").Caption = ModulClass.TMsg.เวลาเลิกงาน

            Try 'TimeOut_BreakOT
                If gexTime.Tables(0).Columns("TimeOut_BreakOT").Key <> "TimeOut_BreakOT" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TimeOut_BreakOT")
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Caption = ModulClass.TMsg.ออกพัก_OT
                gexTime.Tables(0).Columns("TimeOut_BreakOT").DataMember = "TimeOut_BreakOT"
                gexTime.Tables(0).Columns("TimeOut_BreakOT").EditType = 0
                gexTime.Tables(0).Columns("TimeOut_BreakOT").Width = 100
                gexTime.Tables(0).Columns("TimeOut_BreakOT").CellStyle.ForeColor = Color.RoyalBlue
            End Try

            Try 'TimeIn_BreakOT
                If gexTime.Tables(0).Columns("TimeIn_BreakOT").Key <> "TimeIn_BreakOT" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("TimeIn_BreakOT")
                gexTime.Tables(0).Columns("TimeIn_BreakOT").Caption = ModulClass.TMsg.เข้าพัก_OT
                gexTime.Tables(0).Columns("TimeIn_BreakOT").DataMember = "TimeIn_BreakOT"
                gexTime.Tables(0).Columns("TimeIn_BreakOT").EditType = 0
                gexTime.Tables(0).Columns("TimeIn_BreakOT").Width = 100
                gexTime.Tables(0).Columns("TimeIn_BreakOT").CellStyle.ForeColor = Color.RoyalBlue
            End Try

            Try 'SLateOT
                If gexTime.Tables(0).Columns("SLateOT").Key <> "SLateOT" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("SLateOT")
                gexTime.Tables(0).Columns("SLateOT").Caption = ModulClass.TMsg.สายโอที
                gexTime.Tables(0).Columns("SLateOT").DataMember = "SLateOT"
                gexTime.Tables(0).Columns("SLateOT").EditType = 0
                gexTime.Tables(0).Columns("SLateOT").Width = 60
                gexTime.Tables(0).Columns("SLateOT").CellStyle.ForeColor = Color.Blue
            End Try


            Try 'SIDTimeOut_BreakOT
                If gexTime.Tables(0).Columns("SIDTimeOut_BreakOT").Key <> "SIDTimeOut_BreakOT" Then
                End If
            Catch ex As Exception
                ' The SID columns are added only as hidden carriers for the format conditions
                ' below; they get no caption and no width.
                gexTime.Tables(0).Columns.Add("SIDTimeOut_BreakOT")
                gexTime.Tables(0).Columns("SIDTimeOut_BreakOT").DataMember = "SIDTimeOut_BreakOT"
                gexTime.Tables(0).Columns("SIDTimeOut_BreakOT").Visible = False
            End Try

            Try 'SIDTimeIN_BreakOT
                If gexTime.Tables(0).Columns("SIDTimeIN_BreakOT").Key <> "SIDTimeIN_BreakOT" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("SIDTimeIN_BreakOT")
                gexTime.Tables(0).Columns("SIDTimeIN_BreakOT").DataMember = "SIDTimeIN_BreakOT"
                gexTime.Tables(0).Columns("SIDTimeIN_BreakOT").Visible = False
            End Try
            ' Each condition compares a hidden SID column but paints the matching visible OT break
            ' cell. For example, an ID of 12 in SIDTimeOut_BreakOT colors TimeOut_BreakOT on that
            ' row, while an ID of 0 leaves it plain.
            Dim StyleFC As GridEXFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("SIDTimeOut_BreakOT"), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            StyleFC.TargetColumn = gexTime.RootTable.Columns("TimeOut_BreakOT")
            StyleFC.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(StyleFC)
            Dim StyleFC2 As GridEXFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("SIDTimeIN_BreakOT"), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            StyleFC2.TargetColumn = gexTime.RootTable.Columns("TimeIN_BreakOT")
            StyleFC2.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
            gexTime.RootTable.FormatConditions.Add(StyleFC2)
        End If
        ' The menu text names the state a click would switch to: when the group-by box is visible
        ' the item offers False, otherwise True.
        If gexTime.GroupByBoxVisible Then

            MenuItem49.Text = "GroupByBoxVisible = False"
        Else

            MenuItem49.Text = "GroupByBoxVisible = True"
        End If
        ' Type_CaseProgram = 1 shows MenuItem30 and MenuItem35 again for every TypeProcess. For
        ' all values except 45 and 76 it also ensures Unfinish_Work and Unfinish_Work_US with
        ' green cells. This runs before the P230, P233, P268, P37, P275 and P373 branches, which
        ' probe the same keys, so their captions are not applied once this block has added the
        ' columns. The 197 branch writes its caption directly and does replace it.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            MenuItem30.Visible = True
            MenuItem35.Visible = True

            If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then

            Else

                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Unfinish_Work")
                    gexTime.Tables(0).Columns("Unfinish_Work").Caption = "ค้างเวร"
                    gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                    gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                    gexTime.Tables(0).Columns("Unfinish_Work").Width = 70
                    gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Green

                End Try

                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work_US").Key <> "Unfinish_Work_US" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Unfinish_Work_US")
                    gexTime.Tables(0).Columns("Unfinish_Work_US").Caption = "ชดเชยค้างเวร"
                    gexTime.Tables(0).Columns("Unfinish_Work_US").DataMember = "Unfinish_Work_US"
                    gexTime.Tables(0).Columns("Unfinish_Work_US").EditType = 0
                    gexTime.Tables(0).Columns("Unfinish_Work_US").Width = 80
                    gexTime.Tables(0).Columns("Unfinish_Work_US").CellStyle.BackColor = Color.Green

                End Try
            End If

        End If
        ' The P166 member gets a read-only tmp_7 column bound to field tmp_7, next to the machine
        ' columns it showed earlier.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then

            Try
                If gexTime.Tables(0).Columns("tmp_7").Key <> "tmp_7" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_7")
                gexTime.Tables(0).Columns("tmp_7").Caption = "เวลาทำงาน(นาที)"
                gexTime.Tables(0).Columns("tmp_7").DataMember = "tmp_7"
                gexTime.Tables(0).Columns("tmp_7").EditType = 0
                gexTime.Tables(0).Columns("tmp_7").Width = 100
                gexTime.Tables(0).Columns("tmp_7").CellStyle.BackColor = Color.Linen

            End Try

        End If

        ' The P230 member ensures Day_MemoE and both Unfinish_Work columns with its own captions.
        ' Each caption is applied only if that key is still free at this point.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P230_ZALRORO Then

            Try 'Day_MemoE
                If gexTime.Tables(0).Columns("Day_MemoE").Key <> "Day_MemoE" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("Day_MemoE")
                gexTime.Tables(0).Columns("Day_MemoE").Caption = "เวลาพัก"
                gexTime.Tables(0).Columns("Day_MemoE").DataMember = "Day_MemoE"
                gexTime.Tables(0).Columns("Day_MemoE").EditType = 0
                gexTime.Tables(0).Columns("Day_MemoE").Width = 300
            End Try

            Try
                If gexTime.Tables(0).Columns("Unfinish_Work_US").Key <> "Unfinish_Work_US" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("Unfinish_Work_US")
                gexTime.Tables(0).Columns("Unfinish_Work_US").Caption = "LimitTimeIn"
                gexTime.Tables(0).Columns("Unfinish_Work_US").DataMember = "Unfinish_Work_US"
                gexTime.Tables(0).Columns("Unfinish_Work_US").EditType = 0
                gexTime.Tables(0).Columns("Unfinish_Work_US").Width = 80
                gexTime.Tables(0).Columns("Unfinish_Work_US").CellStyle.BackColor = Color.Green
            End Try

            Try
                If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                End If
            Catch ex As Exception
                gexTime.Tables(0).Columns.Add("Unfinish_Work")
                gexTime.Tables(0).Columns("Unfinish_Work").Caption = "LimitTimeout"
                gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                gexTime.Tables(0).Columns("Unfinish_Work").Width = 70
                gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Green

            End Try
        End If


        ' For 136, MenuItem37, hidden earlier for every value but 14, is shown with new text, and
        ' Special1 is relabelled without a guard.
        If M_Declared.LoginTime.TypeProcess = 136 Then
            gexTime.Tables(0).Columns("Special1").Caption = "เงินค่าน้ำมัน"
            MenuItem37.Visible = True
            MenuItem37.Text = "ข้อมูลบัตร การคิดเงินค่ารถ"
        End If
        ' Ck_TypeProgram_Telrovik_Hotel is read directly, not through M_Declared.LoginTime.
        If Ck_TypeProgram_Telrovik_Hotel = 2 Then
            MenuItem30.Visible = False
        End If
        ' Value 3 removes eight columns, including some this handler may have just added, such as
        ' Unfinish_Work from the Type_CaseProgram block. Each removal has its own Try, so a
        ' missing column is skipped and the rest are still removed. MenuItem14 and MenuItem23 are
        ' hidden afterwards. Special2 is not among the removed columns.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then

            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Special1"))
            Catch ex As Exception

            End Try

            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Special3"))
            Catch ex As Exception

            End Try
            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Special4"))
            Catch ex As Exception

            End Try

            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Day_FoodOverOT"))
            Catch ex As Exception

            End Try

            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Day_WagesOverOT"))
            Catch ex As Exception

            End Try
            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Unfinish_Work"))
            Catch ex As Exception

            End Try

            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Unfinish_Work_US"))
            Catch ex As Exception

            End Try

            Try
                gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Day_Special"))
            Catch ex As Exception

            End Try
            MenuItem14.Visible = False
            MenuItem23.Visible = False
        End If
        ' The P244 member binds DropDowns(2) to TAM_GroupProduct1, aliasing NameProduct to P_Name.
        ' Because this comes after the Ck_TransferCMID rebind, it replaces that source when both
        ' apply. It also sets the child OT headers and retitles MenuItem39 last.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P244_TELTEZO Then
            CkworkCenter.Visible = True
            Try
                ds_Table.Tables("TAM_GroupProduct1").Clear()
            Catch ex As Exception

            End Try
            da_Table.GetDataset(ds_Table, "select TAM_GroupProduct1ID as ID , NameProduct as P_Name  from TAM_GroupProduct1", "TAM_GroupProduct1", False)
            gexTime.DropDowns(2).SetDataBinding(ds_Table, "TAM_GroupProduct1")
            gexTime.RootTable.ChildTables(0).Columns("OT1H").Caption = M_Declared.LoginTime.OT1
            gexTime.RootTable.ChildTables(0).Columns("OT2H").Caption = M_Declared.LoginTime.OT2
            gexTime.RootTable.ChildTables(0).Columns("OT3H").Caption = M_Declared.LoginTime.OT3
            gexTime.RootTable.ChildTables(0).Columns("OT4H").Caption = M_Declared.LoginTime.OT4
            gexTime.RootTable.ChildTables(0).Columns("OT5H").Caption = M_Declared.LoginTime.OT5
            MenuItem39.Visible = True
            MenuItem39.Text = "ข้อมูลการบันทึกการทำงาน (Project)"
        End If
        ' For 240, CM2_User is relabelled without a guard, so that column must already exist by
        ' this point.
        If M_Declared.LoginTime.TypeProcess = 240 Then
            gexTime.Tables(0).Columns("CM2_User").Caption = "แผนก"

        End If
        ' Values 245 and 256 share one tmp_1 caption. The P118 branch right after ensures tmp_1
        ' with a different caption, which applies only when the key is still free.
        If M_Declared.LoginTime.TypeProcess = 245 Or M_Declared.LoginTime.TypeProcess = 256 Then
            Try
                If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_1")
                gexTime.Tables(0).Columns("tmp_1").Caption = "สายลดหย่อนไม่ได้เบี้ยขยัน"
                gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                gexTime.Tables(0).Columns("tmp_1").EditType = 0
                gexTime.Tables(0).Columns("tmp_1").Width = 100
                gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen

            End Try
        End If


        If M_Declared.LoginTime.TypeProcess = EmName_VB.P118_J8 Then
            Try
                If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_1")
                gexTime.Tables(0).Columns("tmp_1").Caption = "ลาไม่มีผลการประเมิน"
                gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                gexTime.Tables(0).Columns("tmp_1").EditType = 0
                gexTime.Tables(0).Columns("tmp_1").Width = 100
                gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen

            End Try
        End If

        ' MenuItem48 is shown with new text for this Company value. The P233, P37/P280 and 64
        ' cases below also write its text, and the later write stays when more than one matches.
        If M_Declared.LoginTime.TypeProcess = ModulBut.Company.Nito Then
            MenuItem48.Visible = True
            MenuItem48.Text = "ค่าสารเคมี"
        End If
        ' For 197, Unfinish_Work is relabelled directly, replacing whatever caption an earlier
        ' probe-and-add gave it, and Unfinish_Work_US is hidden. Both writes share one Try, so a
        ' missing Unfinish_Work skips the hide as well.
        If M_Declared.LoginTime.TypeProcess = 197 Then
            Try
                gexTime.Tables(0).Columns("Unfinish_Work").Caption = "ประเภทการลา"
                gexTime.Tables(0).Columns("Unfinish_Work_US").Visible = False
            Catch ex As Exception

            End Try

        End If

        ' The P233 member ensures tmp_1 to tmp_4 and Unfinish_Work, all Linen columns of width 50.
        ' The same value also matches its Case in the Select below, which sets MenuItem48, because
        ' this If and the Select are checked independently.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Try
                If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_1")
                gexTime.Tables(0).Columns("tmp_1").Caption = "Food1"
                gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                gexTime.Tables(0).Columns("tmp_1").EditType = 0
                gexTime.Tables(0).Columns("tmp_1").Width = 50
                gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_2")
                gexTime.Tables(0).Columns("tmp_2").Caption = "Food2"
                gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                gexTime.Tables(0).Columns("tmp_2").EditType = 0
                gexTime.Tables(0).Columns("tmp_2").Width = 50
                gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_3").Key <> "tmp_3" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_3")
                gexTime.Tables(0).Columns("tmp_3").Caption = "Food3"
                gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3"
                gexTime.Tables(0).Columns("tmp_3").EditType = 0
                gexTime.Tables(0).Columns("tmp_3").Width = 50
                gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("tmp_4").Key <> "tmp_4" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("tmp_4")
                gexTime.Tables(0).Columns("tmp_4").Caption = "หักเงิน"
                gexTime.Tables(0).Columns("tmp_4").DataMember = "tmp_4"
                gexTime.Tables(0).Columns("tmp_4").EditType = 0
                gexTime.Tables(0).Columns("tmp_4").Width = 50
                gexTime.Tables(0).Columns("tmp_4").CellStyle.BackColor = Color.Linen
            End Try

            Try
                If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                End If
            Catch ex As Exception

                gexTime.Tables(0).Columns.Add("Unfinish_Work")
                gexTime.Tables(0).Columns("Unfinish_Work").Caption = "PD/TS"
                gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                gexTime.Tables(0).Columns("Unfinish_Work").Width = 50
                gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Linen
            End Try

        End If

        ' Select Case runs only the first Case whose list contains TypeProcess. A value that
        ' matches no Case falls to the empty Case Else and changes nothing here.
        Select Case M_Declared.LoginTime.TypeProcess
            ' Cases 75 and 375 have identical bodies: each ensures a width-200 Day_MemoE column
            ' with the same caption and Linen cells.
            Case 75
                Try
                    If gexTime.Tables(0).Columns("Day_MemoE").Key <> "Day_MemoE" Then
                    End If
                Catch ex As Exception

                    gexTime.Tables(0).Columns.Add("Day_MemoE")
                    gexTime.Tables(0).Columns("Day_MemoE").Caption = "หมายเหตุ โอที"
                    gexTime.Tables(0).Columns("Day_MemoE").DataMember = "Day_MemoE"
                    gexTime.Tables(0).Columns("Day_MemoE").EditType = 0
                    gexTime.Tables(0).Columns("Day_MemoE").Width = 200
                    gexTime.Tables(0).Columns("Day_MemoE").CellStyle.BackColor = Color.Linen
                End Try
            Case 375
                Try
                    If gexTime.Tables(0).Columns("Day_MemoE").Key <> "Day_MemoE" Then
                    End If
                Catch ex As Exception

                    gexTime.Tables(0).Columns.Add("Day_MemoE")
                    gexTime.Tables(0).Columns("Day_MemoE").Caption = "หมายเหตุ โอที"
                    gexTime.Tables(0).Columns("Day_MemoE").DataMember = "Day_MemoE"
                    gexTime.Tables(0).Columns("Day_MemoE").EditType = 0
                    gexTime.Tables(0).Columns("Day_MemoE").Width = 200
                    gexTime.Tables(0).Columns("Day_MemoE").CellStyle.BackColor = Color.Linen
                End Try
            ' When added here, Unfinish_Work's caption is only a dash. Special1's caption is
            ' written outside the Try, so it always applies for this value.
            Case EmName_VB.P268_RENVIVEX_Endless
                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                    End If
                Catch ex As Exception

                    gexTime.Tables(0).Columns.Add("Unfinish_Work")
                    gexTime.Tables(0).Columns("Unfinish_Work").Caption = "-"
                    gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                    gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                    gexTime.Tables(0).Columns("Unfinish_Work").Width = 50
                    gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Linen
                End Try
                gexTime.Tables(0).Columns("Special1").Caption = "ค่าชำนาญการ"
            ' 274 reuses the OT break keys that the CkTimeinout_OT block may already have added.
            ' If so, the audit captions and HH:mm format here are not applied. HH:mm is the
            ' 24-hour pattern, so a 13:05 value displays as 13:05 rather than 1:05.
            Case 274
                Try
                    If gexTime.Tables(0).Columns("TimeIn_BreakOT").Key <> "TimeIn_BreakOT" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("TimeIn_BreakOT")
                    gexTime.Tables(0).Columns("TimeIn_BreakOT").Caption = "In (audit)"
                    gexTime.Tables(0).Columns("TimeIn_BreakOT").DataMember = "TimeIn_BreakOT"
                    gexTime.Tables(0).Columns("TimeIn_BreakOT").EditType = 0
                    gexTime.Tables(0).Columns("TimeIn_BreakOT").Width = 80
                    gexTime.Tables(0).Columns("TimeIn_BreakOT").CellStyle.ForeColor = Color.RoyalBlue
                    gexTime.Tables(0).Columns("TimeIn_BreakOT").FormatString = "HH:mm"
                End Try

                Try
                    If gexTime.Tables(0).Columns("TimeOut_BreakOT").Key <> "TimeOut_BreakOT" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("TimeOut_BreakOT")
                    gexTime.Tables(0).Columns("TimeOut_BreakOT").Caption = "Out (audit)"
                    gexTime.Tables(0).Columns("TimeOut_BreakOT").DataMember = "TimeOut_BreakOT"
                    gexTime.Tables(0).Columns("TimeOut_BreakOT").EditType = 0
                    gexTime.Tables(0).Columns("TimeOut_BreakOT").Width = 80
                    gexTime.Tables(0).Columns("TimeOut_BreakOT").CellStyle.ForeColor = Color.RoyalBlue
                    gexTime.Tables(0).Columns("TimeOut_BreakOT").FormatString = "HH:mm"
                End Try

                ' S_OTH6 gets the TMsg OT prefix, a space, the OT2 setting and a fixed suffix.
                ' This write sits outside any Try.
                gexTime.RootTable.Columns("S_OTH6").Caption = ModulClass.TMsg.โอที + " " + M_Declared.LoginTime.OT2 + "-เกิน"

            Case EmName_VB.P233_New_work_Out
                MenuItem48.Visible = True
                MenuItem48.Text = "การใช้โรงอาหาร"

            ' The P231 member ensures tmp_1 and tmp_2 with its own captions, both width 100 with
            ' Linen cells.
            Case EmName_VB.P231_ForEdit
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").Caption = "สายเวรโอที(+)"
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 100
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
                End Try

                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").Caption = "ออกก่อนเวรโอที(+)"
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").EditType = 0
                    gexTime.Tables(0).Columns("tmp_2").Width = 100
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Linen
                End Try
            ' Case 51 relabels the two OT food columns directly and shows MenuItem51. MenuItem36
            ' is also left unhidden for 51 by the earlier check.
            Case 51
                gexTime.Tables(0).Columns("Day_FoodOT").Caption = "ค่าอาหารปรับพิเศษ"
                gexTime.Tables(0).Columns("Day_FoodOverOT").Caption = "ค่าอาหารโอที"
                MenuItem51.Visible = True

            ' This list shares the P37 member with a later Case. Select Case stops at the first
            ' match, so a P37 value runs this body, and the later list's body runs for the P275
            ' member.
            Case EmName_VB.P37_Galmeno_Over_Night, EmName_VB.P280_Bus
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").Caption = "การใช้โรงอาหาร"
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 100
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
                End Try

                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Unfinish_Work")
                    gexTime.Tables(0).Columns("Unfinish_Work").Caption = "เวลาการใช้อาหาร"
                    gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                    gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                    gexTime.Tables(0).Columns("Unfinish_Work").Width = 100
                    gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Linen
                End Try


                ' MenuItem48 receives the same text the P233 case gives it.
                MenuItem48.Visible = True
                MenuItem48.Text = "การใช้โรงอาหาร"

            Case EmName_VB.P281_NORLETOR
                MenuItem41.Visible = True
                MenuItem41.Text = "บันทึกการทำงานตาม Project"

            ' For the value that reaches this body, tmp_1, tmp_2 and Unfinish_Work are ensured
            ' with their own captions, each width 100 with Linen cells.
            Case EmName_VB.P37_Galmeno_Over_Night, EmName_VB.P275_LANLENEX_OTON
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").Caption = ">=20:00"
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 100
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
                End Try

                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").Caption = ">=22:00"
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").EditType = 0
                    gexTime.Tables(0).Columns("tmp_2").Width = 100
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Linen
                End Try

                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Unfinish_Work")
                    gexTime.Tables(0).Columns("Unfinish_Work").Caption = "รายละเอียด"
                    gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                    gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                    gexTime.Tables(0).Columns("Unfinish_Work").Width = 100
                    gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Linen
                End Try

            ' The P290 member ensures CM2_User linked to DropDowns(2), then rebinds that drop-down
            ' to the iCm_Cost table, the same source the cost-center block uses. This replaces any
            ' binding made earlier in the handler.
            Case EmName_VB.P290_Food_ZendeZa
                Try
                    If gexTime.Tables(0).Columns("CM2_User").Key <> "CM2_User" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("CM2_User")
                    gexTime.Tables(0).Columns("CM2_User").Caption = "Allocate Cost"
                    gexTime.Tables(0).Columns("CM2_User").DataMember = "CM2_User"
                    gexTime.Tables(0).Columns("CM2_User").EditType = 0
                    gexTime.Tables(0).Columns("CM2_User").Width = 200
                    gexTime.Tables(0).Columns("CM2_User").CellStyle.BackColor = Color.PeachPuff
                    gexTime.Tables(0).Columns("CM2_User").DropDown = gexTime.DropDowns(2)
                End Try

                Try
                    ds_Table.Tables("PNM_Cmb" & M_Declared.LoginTime.iCm_Cost).Clear()
                Catch ex As Exception

                End Try
                da_Table.GetDataset(ds_Table, "select Cmb" & M_Declared.LoginTime.iCm_Cost & "ID as ID ,Cmb" & M_Declared.LoginTime.iCm_Cost & "NameT as P_Name  from PNM_Cmb" & M_Declared.LoginTime.iCm_Cost, "PNM_Cmb" & M_Declared.LoginTime.iCm_Cost, False)
                gexTime.DropDowns(2).SetDataBinding(ds_Table, "PNM_Cmb" & M_Declared.LoginTime.iCm_Cost)
            ' 282 and the P311 member use the same tmp_1 caption. P311 also adds two width-20
            ' columns with Maroon and MediumBlue cells.
            Case 282
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").Caption = "Day=1/Night=2"
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 100
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
                End Try
            ' The P21 member hides the hour, OT, leave and absence columns of the child table and
            ' shows S1 and S2 as Count and Service. Nothing here is guarded, so the child table
            ' and all those columns must exist.
            Case EmName_VB.P21_Brilanix_Food_Product
                gexTime.RootTable.ChildTables(0).Columns("WorkH").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("OT1H").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("OT2H").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("OT3H").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("OT4H").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("OT5H").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("LeaveD").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("LeaveI").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("Absent").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("Late").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("Beforce").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("S1").Visible = True
                gexTime.RootTable.ChildTables(0).Columns("S1").Caption = "Count"
                gexTime.RootTable.ChildTables(0).Columns("S2").Visible = True
                gexTime.RootTable.ChildTables(0).Columns("S2").Caption = "Service"
                gexTime.RootTable.ChildTables(0).Columns("InCom1").Visible = False
                gexTime.RootTable.ChildTables(0).Columns("InCom2").Visible = False

            ' 291 relabels OTH6B and Special1 directly, with no guard around either write.
            Case 291
                gexTime.Tables(0).Columns("OTH6B").Caption = "OT ฐาน 8"
                gexTime.Tables(0).Columns("Special1").Caption = "OT ฐาน 7"

            Case EmName_VB.P311_TorneRel
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").Caption = "Day=1/Night=2"
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 100
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.Linen
                End Try
                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").Caption = "ผิดปกติ"
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").EditType = 0
                    gexTime.Tables(0).Columns("tmp_2").Width = 20
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.Maroon
                End Try
                Try
                    If gexTime.Tables(0).Columns("tmp_3").Key <> "tmp_3" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_3")
                    gexTime.Tables(0).Columns("tmp_3").Caption = "ได้รับค่ากะดึก"
                    gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3"
                    gexTime.Tables(0).Columns("tmp_3").EditType = 0
                    gexTime.Tables(0).Columns("tmp_3").Width = 20
                    gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.MediumBlue
                End Try

            ' The P313 member removes the Special1 column, then creates tmp_1 to tmp_9 in a loop,
            ' each read-only, width 100 and LavenderBlush.
            Case EmName_VB.P313_ALDELIA
                Try
                    gexTime.Tables(0).Columns.Remove(gexTime.Tables(0).Columns("Special1"))
                Catch ex As Exception

                End Try

                For i = 1 To 9
                    Try
                        If gexTime.Tables(0).Columns("tmp_" & i).Key <> "tmp_" & i Then

                        End If
                    Catch ex As Exception
                        gexTime.Tables(0).Columns.Add("tmp_" & i)

                        ' tmp_9 is bound to the Special1 field, so the removed column's data
                        ' returns under key tmp_9. tmp_1 to tmp_8 bind to fields with their own
                        ' names.
                        If i = 9 Then
                            gexTime.Tables(0).Columns("tmp_" & i).DataMember = "Special1"
                        Else
                            gexTime.Tables(0).Columns("tmp_" & i).DataMember = "tmp_" & i
                        End If

                        gexTime.Tables(0).Columns("tmp_" & i).EditType = 0
                        gexTime.Tables(0).Columns("tmp_" & i).Width = 100
                        gexTime.Tables(0).Columns("tmp_" & i).CellStyle.BackColor = Color.LavenderBlush

                    End Try
                    ' The lookup table is emptied on every pass. This guarantees that Rows(0)
                    ' below reads the row for the current index rather than one left over from the
                    ' previous pass. On the first pass the table does not exist yet, and the Catch
                    ' absorbs the failure.
                    Try
                        ds_Table.Tables("TAM_ZalviTorName").Clear()
                    Catch ex As Exception

                    End Try
                    ' Each caption comes from TAM_ZalviTorName where Code_ equals the loop index.
                    ' Codes 1 to 9 must each have a row, because Rows(0) on an empty result
                    ' throws, and this is not inside a Try.
                    sqlStr = " SELECT * From TAM_ZalviTorName " & " Where Code_= " & i
                    da_Table.GetDataset(ds_Table, sqlStr, "TAM_ZalviTorName", False)
                    ' Concatenating with "" turns a DBNull Name into an empty caption instead of
                    ' an error. This line runs on every pass even when the column already existed,
                    ' so for i = 4 the caption of tmp_4 always becomes the Name of the Code_ 4
                    ' row.
                    gexTime.Tables(0).Columns("tmp_" & i).Caption = ds_Table.Tables("TAM_ZalviTorName").Rows(0)("Name") & ""


                Next
            ' The P316 member ensures a single tmp_1 column with its own caption and LavenderBlush
            ' cells.
            Case EmName_VB.P316_ZalmeVo
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "ไม่ได้รับเงินพิเศษ 1"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 100
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush

                End Try

            ' 319 only makes Column1 visible, without a guard.
            Case 319
                gexTime.Tables(0).Columns("Column1").Visible = True
            ' The P321 member ensures four LavenderBlush columns, tmp_1 to tmp_4, each width 80.
            ' Cases 325 and 332 below ensure only the first of them, with the same caption.
            Case EmName_VB.P321_Nortalor
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "สายก่อนเริ่มงาน"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try

                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").Caption = "เช็คสายก่อนเริ่มงาน"
                    gexTime.Tables(0).Columns("tmp_2").EditType = 0
                    gexTime.Tables(0).Columns("tmp_2").Width = 80
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.LavenderBlush
                End Try

                Try
                    If gexTime.Tables(0).Columns("tmp_3").Key <> "tmp_3" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_3")
                    gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3"
                    gexTime.Tables(0).Columns("tmp_3").Caption = "เลิกงานก่อนเวลาที่กำหนด"
                    gexTime.Tables(0).Columns("tmp_3").EditType = 0
                    gexTime.Tables(0).Columns("tmp_3").Width = 80
                    gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.LavenderBlush
                End Try

                Try
                    If gexTime.Tables(0).Columns("tmp_4").Key <> "tmp_4" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_4")
                    gexTime.Tables(0).Columns("tmp_4").DataMember = "tmp_4"
                    gexTime.Tables(0).Columns("tmp_4").Caption = "เช็คเลิกงานก่อนเวลาที่กำหนด"
                    gexTime.Tables(0).Columns("tmp_4").EditType = 0
                    gexTime.Tables(0).Columns("tmp_4").Width = 80
                    gexTime.Tables(0).Columns("tmp_4").CellStyle.BackColor = Color.LavenderBlush
                End Try
            Case 325

                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "สายก่อนเริ่มงาน"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try
            Case 332

                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "สายก่อนเริ่มงาน"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try
            ' 343 relabels Special1 directly, with no guard.
            Case 343
                gexTime.Tables(0).Columns("Special1").Caption = "เงินพิเศษวันหยุด"
            ' For 64, nothing changes unless ID_Company37 is 1. In that case tmp_1 is ensured, and
            ' MenuItem48 is shown with the Name_Special2 setting as its text, the same setting
            ' used earlier for the Special3 caption.
            Case 64
                If M_Declared.LoginTime.ID_Company37 = 1 Then
                    Try
                        If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                        End If
                    Catch ex As Exception
                        gexTime.Tables(0).Columns.Add("tmp_1")
                        gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                        gexTime.Tables(0).Columns("tmp_1").Caption = "ออกหลังเวลาที่กำหนด"
                        gexTime.Tables(0).Columns("tmp_1").EditType = 0
                        gexTime.Tables(0).Columns("tmp_1").Width = 80
                        gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                    End Try
                    MenuItem48.Text = M_Declared.LoginTime.Name_Special2
                    MenuItem48.Visible = True
                End If
            ' 273 and 354 each ensure tmp_1 with their own caption, width 80, LavenderBlush.
            Case 273
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "นับวันทำงาน"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try
            Case 354
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "หักเงินกรณีลืมรูดบัตร"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try

            ' This Company value shows MenuItem28 again with new text; the check near the top hid
            ' it for every value but the P21 member.
            Case ModulBut.Company.Garvoria
                MenuItem28.Text = "บันทึกเบิกเบี้ยเลี้ยงเเละค่าที่พัก"
                MenuItem28.Visible = True
            ' The P373 member ensures tmp_1, a width-100 Unfinish_Work column, and tmp_2 and
            ' tmp_3, each applied only if that key is still free.
            Case EmName_VB.P373_CYNENOR
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "สายก่อนเริ่มงาน"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try

                Try
                    If gexTime.Tables(0).Columns("Unfinish_Work").Key <> "Unfinish_Work" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("Unfinish_Work")
                    gexTime.Tables(0).Columns("Unfinish_Work").Caption = "เวลาทำงานจริง (รวมOT)"
                    gexTime.Tables(0).Columns("Unfinish_Work").DataMember = "Unfinish_Work"
                    gexTime.Tables(0).Columns("Unfinish_Work").EditType = 0
                    gexTime.Tables(0).Columns("Unfinish_Work").Width = 100
                    gexTime.Tables(0).Columns("Unfinish_Work").CellStyle.BackColor = Color.Linen
                End Try


                Try
                    If gexTime.Tables(0).Columns("tmp_2").Key <> "tmp_2" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_2")
                    gexTime.Tables(0).Columns("tmp_2").DataMember = "tmp_2"
                    gexTime.Tables(0).Columns("tmp_2").Caption = "จำนวนชั่วโมง การทำงานหักพัก"
                    gexTime.Tables(0).Columns("tmp_2").EditType = 0
                    gexTime.Tables(0).Columns("tmp_2").Width = 80
                    gexTime.Tables(0).Columns("tmp_2").CellStyle.BackColor = Color.LavenderBlush
                End Try

                Try
                    If gexTime.Tables(0).Columns("tmp_3").Key <> "tmp_3" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_3")
                    gexTime.Tables(0).Columns("tmp_3").DataMember = "tmp_3"
                    gexTime.Tables(0).Columns("tmp_3").Caption = "OT Request"
                    gexTime.Tables(0).Columns("tmp_3").EditType = 0
                    gexTime.Tables(0).Columns("tmp_3").Width = 80
                    gexTime.Tables(0).Columns("tmp_3").CellStyle.BackColor = Color.LavenderBlush
                End Try

            Case Else
        End Select
        ' A second, independent Select runs on E_TigerTypeCase_ForDatabase, whatever the
        ' TypeProcess branch did. For 78 the Shutdown caption on tmp_1 applies only if no earlier
        ' branch has already added tmp_1.
        Select Case M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase
            Case 78
                Try
                    If gexTime.Tables(0).Columns("tmp_1").Key <> "tmp_1" Then
                    End If
                Catch ex As Exception
                    gexTime.Tables(0).Columns.Add("tmp_1")
                    gexTime.Tables(0).Columns("tmp_1").DataMember = "tmp_1"
                    gexTime.Tables(0).Columns("tmp_1").Caption = "Shutdown"
                    gexTime.Tables(0).Columns("tmp_1").EditType = 0
                    gexTime.Tables(0).Columns("tmp_1").Width = 80
                    gexTime.Tables(0).Columns("tmp_1").CellStyle.BackColor = Color.LavenderBlush
                End Try
            Case Else
        End Select
        ' The security step runs last, after every column has been added, renamed, hidden or
        ' removed, so set_security_Ck24 sees the final grid layout.
        If M_Declared.LoginTime.security_Ck24 = True Then
            set_security_Ck24()
        End If

    End Sub

End Class
