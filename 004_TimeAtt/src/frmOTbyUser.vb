' Lets a user pick one employee, see that person's overtime records in the gexTime grid, add
' records for a date range or a list of days, soft-delete the current record, edit rows in place
' and export the grid. Load binds master tables to the entry combos and, by index, to the grid's
' drop-downs, with many branches keyed on LoginTime.TypeProcess and related flags. Load_Emp or
' _Find set IDEmp, which LoadOT, Button1_Click and Button2_Click rely on, and LoadOT refills
' TAP_OTNormal after each change. ds_Table holds the grid data, the person lookups and the main
' lookups, while ds_Note holds the secondary lists. CTime and CTime2 fill total times through
' SpanText.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX.EditControls.CalendarSelectionModeChangedEventArgs
Imports System.Data.SqlClient
Imports System.Data
Imports ClosedXML.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing


Public Class frmOTbyUser
    ''' <summary>
    ''' da_Note fills ds_Note with the secondary lists: buses, bus stops, food choices, OT presets,
    ''' Cmb2 and TAM_DorraVel.
    ''' </summary>
    Dim da_Note As New Mydata(adoConn, "", "")
    Dim ds_Note As New DataSet

    ''' <summary>
    ''' ds_Table holds both the lookup tables and the working tables Person, ckOT and TAP_OTNormal.
    ''' Each reload clears its table first, so rows are not appended to what the last load left
    ''' behind.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' da_OT loads TAP_OTNormal in LoadOT and is the adapter whose Update writes grid edits back in
    ''' gexTime_KeyUp.
    ''' </summary>
    Dim da_OT As New Mydata(adoConn, "", "")

    Dim CkAED As String
    ''' <summary>
    ''' IDEmp is the selected employee's PersonID, and 0 means no employee is selected. Load_Emp and
    ''' _Find set it. It is Public and is read in Load, so a caller can set it before the form
    ''' opens.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' tmpPersonCode holds TextBox1's text split on spaces. Element 0 is the key passed to
    ''' UpdateLogfile, and it exists even for an empty box because splitting "" yields one empty
    ''' string.
    ''' </summary>
    Dim tmpPersonCode() As String
    ''' <summary>
    ''' When set, LoadOT reads the range from ccbDate to ccbEDate instead of the whole month of
    ''' ccbDate.
    ''' </summary>
    Public welnoVio As Boolean = False

    ''' <summary>
    ''' Runs only when Lang is "E". Captions come from LoginTime.Ck_Label by form name and label
    ''' number. Grid columns 0 to 8 and 11 are set by position, so reordering the grid layout puts
    ''' captions on the wrong columns.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 11)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 12)

            Label1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label8.Text = LoginTime.Ck_Label(Me.Name, 4)
            rdOT1.Text = LoginTime.Ck_Label(Me.Name, 5)
            rdOT2.Text = LoginTime.Ck_Label(Me.Name, 6)
            rdOT3.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 13)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 14)
            gexTime.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 13)
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 2)
            gexTime.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexTime.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 9)
            gexTime.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexTime.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 4)
            gexTime.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 10)
            gexTime.Tables(0).Columns(8).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexTime.Tables(0).Columns("Approve").Caption = "Approve Status"
            gexTime.Tables(0).Columns("OT_comment").Caption = "Note"

            Me.Text = LoginTime.Ck_Label(Me.Name, 15)
            gexTime.Tables(0).Columns("Type_OT").Caption = "Type OT"
            MultiColumnCombo1.DropDownList.Columns("OTS").Caption = "Start Time"
            MultiColumnCombo1.DropDownList.Columns("OTE").Caption = "Finish Time"
            MultiColumnCombo1.DropDownList.Columns("Total_").Caption = "Total Time"
            MultiColumnCombo1.DropDownList.Columns("Note_").Caption = "Remark"
            gexTime.Tables(0).Columns(11).Caption = "Department"
        End If
    End Sub
    ''' <summary>
    ''' Colours grid rows by their Approve value: "1", "2" and "3" each get their own background,
    ''' and "N" gets red struck-through text. Each call adds four more conditions to the root table,
    ''' and it is called once from Load.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim gFormatCondition As GridEXFormatCondition = _
                New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), _
                        ConditionOperator.Equal, "1")

        ' Set formatting options.
        gFormatCondition.FormatStyle.BackColor = Color.FromArgb(192, 192, 255)

        ' Add the conditional format to the RootTable's FormatConditions 
        ' collection.
        gexTime.RootTable.FormatConditions.Add(gFormatCondition)

        gFormatCondition = _
                    New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), _
                            ConditionOperator.Equal, "2")

        ' Set formatting options.
        gFormatCondition.FormatStyle.BackColor = Color.FromArgb(192, 192, 50)

        ' Add the conditional format to the RootTable's FormatConditions 
        ' collection.
        gexTime.RootTable.FormatConditions.Add(gFormatCondition)

        gFormatCondition = _
                        New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), _
                                ConditionOperator.Equal, "3")

        ' Set formatting options.
        gFormatCondition.FormatStyle.BackColor = Color.FromArgb(192, 125, 150)

        ' Add the conditional format to the RootTable's FormatConditions 
        ' collection.
        gexTime.RootTable.FormatConditions.Add(gFormatCondition)

        ' The "N" condition changes the font rather than the background, so it stays readable
        ' alongside the three colour conditions.
        gFormatCondition = _
                        New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), _
                                ConditionOperator.Equal, "N")

        ' Set formatting options.
        gFormatCondition.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        gFormatCondition.FormatStyle.ForeColor = Color.Red
        ' Add the conditional format to the RootTable's FormatConditions 
        ' collection.
        gexTime.RootTable.FormatConditions.Add(gFormatCondition)
    End Sub
    ''' <summary>
    ''' Load order matters. Grid drop-downs are picked by index: 0 TypeOTExIN, 1 JobOT, 2 TypeOT, 3
    ''' AN123_OT, 4 Cmb2 or TAM_DorraVel, 5 bus, 6 and 7 food, 8 bus stop, 9 job type. These indexes
    ''' must match the grid layout.
    ''' </summary>
    Private Sub frmOTbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before LoadLang. This label is not among the captions LoadLang sets.
        If Lang = "E" Then
            Label9.Text = TMsg.หมายเหตุ
        End If
        ' Public flag that is true while the form is open and cleared in frmOTbyUser_Closed.
        CkShow = True
        AddConditionalFormatting()
        LoadLang()
        ' The empty Then branch keeps ckpay_AfterOT visible only for TypeProcess 108. That matches
        ' mcc_TypeOT_CloseUp, which shows CheckBox2 (saved as ckpay_AfterOT) only for 108.
        If LoginTime.TypeProcess = 108 Then
        Else
            gexTime.Tables(0).Columns("ckpay_AfterOT").Visible = False
        End If
        ' Type_OT holds the MccTAM_TypeOTExIN value that Button1_Click saves as @p13. The column
        ' is hidden whenever the combo is not shown.
        If LoginTime.TypeProcess = 2 Or LoginTime.Type_OpenOTHoTel = 1 Or LoginTime.Type_LeaveOT = 1 Then
            MccTAM_TypeOTExIN.Visible = True
            GroupBox4.Visible = False
        Else
            gexTime.RootTable.Columns("Type_OT").Visible = False
        End If
        ' GroupBox4 can be hidden above and shown again here and further down, so its final
        ' visibility comes from the last branch that touches it. Keep these blocks in order.
        If LoginTime.Type_CaseProgram = 1 Then
            GroupBox4.Visible = True
        Else
            gexTime.RootTable.Columns("CK_ShiftOrder2").Visible = False
        End If
        ' The TAM_TypeOT table feeds both mcc_TypeOT and grid drop-down 2, so the TypeOT codes
        ' saved and the codes shown come from the same rows.
        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)

        ' For TypeProcess 375 an extra type with ID 4 and P_Type "2" is added to the in-memory
        ' table only. It is added before either binding, so both the combo and the grid drop-down
        ' list it.
        If LoginTime.TypeProcess = 375 Then
            Dim row As DataRow
            row = ds_Table.Tables("TAM_TypeOT").NewRow
            row("ID") = 4
            row("P_Name") = "ขอโอทีหลังเลิกงาน  ช่วง  2"
            row("P_Type") = "2"
            ds_Table.Tables("TAM_TypeOT").Rows.Add(row)
        End If
        mcc_TypeOT.SetDataBinding(ds_Table, "TAM_TypeOT")
        DirectCast(gexTime.DropDowns(2), GridEX).SetDataBinding(ds_Table, "TAM_TypeOT")

        ' TAM_TypeOTExIN feeds MccTAM_TypeOTExIN and grid drop-down 0.
        ds_Table = LoadTableMaster.TAM_TypeOTExIN(ds_Table)
        MccTAM_TypeOTExIN.SetDataBinding(ds_Table, "TAM_TypeOTExIN")
        DirectCast(gexTime.DropDowns(0), GridEX).SetDataBinding(ds_Table, "TAM_TypeOTExIN")

        ' For this TypeProcess the job list is replaced with PNM_Cmb3 rows, aliased as ID_JobOT
        ' and Job_Name so that the same combo and grid bindings still work. Button5 is hidden
        ' there because its click reloads TAM_JobOT through LoadTableMaster, which is not the
        ' PNM_Cmb3 source.
        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Try
                ' Tables(name) returns Nothing when the table has not been loaded yet, so Clear
                ' raises and the empty Catch lets the first load go on. The same pattern recurs
                ' throughout the form.
                ds_Table.Tables("TAM_JobOT").Clear()
            Catch ex As Exception

            End Try

            sqlStr = " select Cmb3ID as ID_JobOT ,Cmb3NameT  as Job_Name from PNM_Cmb3 "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_JobOT", False)
            Button5.Visible = False
        End If
        mcc_Job.SetDataBinding(ds_Table, "TAM_JobOT")
        DirectCast(gexTime.DropDowns(1), GridEX).SetDataBinding(ds_Table, "TAM_JobOT")

        ' Grid drop-down 3 has no matching entry control, so it only shows existing grid values.
        LoadTableMaster.AN123_OT(ds_Table)
        DirectCast(gexTime.DropDowns(3), GridEX).SetDataBinding(ds_Table, "AN123_OT")

        ' The shift controls (Label3, TextBox3, CheckBox1, TextBox4) are used for one TypeProcess
        ' only. For it, the shift for ccbDate is shown at once when IDEmp was set before the form
        ' opened.
        If LoginTime.TypeProcess <> EmName_VB.P38_TORRONEX Then
            Label3.Visible = False
            TextBox3.Visible = False
            CheckBox1.Visible = False
            TextBox4.Visible = False
        Else
            If IDEmp > 0 Then
                Load_shiftDay(ccbDate.Value, IDEmp)
            End If
        End If
        If LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            GroupBox4.Visible = True
            gexTime.RootTable.Columns("CK_ShiftOrder2").Visible = True
        End If

        ' Button1 (insert) is enabled by the right checked with "A" on menu "110", and Button2
        ' (soft delete) by the right checked with "D".
        If LoginTime.Type_OpenMenu = 1 Then
            Button1.Enabled = LoginTime.Ck_MENU_VADE("110", "A")
            Button2.Enabled = LoginTime.Ck_MENU_VADE("110", "D")
        End If

        ' Loads the OT time presets into MultiColumnCombo1, whose CloseUp copies start, end and
        ' total times into the entry boxes.
        getNoteLeave()

        ' ComboBox1's index plus one is saved as Travel_Rentador in the date-range insert, so
        ' index 0 saves 1.
        If LoginTime.TypeProcess = 73 Then
            ComboBox1.SelectedIndex = 0
        Else
            ComboBox1.Visible = False
            gexTime.RootTable.Columns("Travel_Rentador").Visible = False
        End If

        ' MultiColumnCombo2 is moved onto the total-time row and bound to Cmb2, and grid drop-down
        ' 4 uses the same list. Button1_Click saves its value as Cmb2Id for this TypeProcess only.
        If LoginTime.TypeProcess = EmName_VB.P85_Galmeno Then
            MultiColumnCombo2.Visible = True
            MultiColumnCombo2.Width = 227
            MultiColumnCombo2.Left = mkeOT_TimeE.Left
            MultiColumnCombo2.Top = mkeOT_TimeTotal.Top
            gexTime.RootTable.Columns("Cmb2Id").Visible = True

            Cmb2ID()
        Else
            MultiColumnCombo2.Visible = False
            gexTime.RootTable.Columns("Cmb2Id").Visible = False
        End If
        If Ck_TypeProgram_Telrovik_Hotel = 1 Or LoginTime.Type_OpenOTHoTel = 1 Then
            GroupBox4.Visible = True
            gexTime.RootTable.Columns("CK_ShiftOrder2").Visible = True
        End If

        ' For TypeProcess 198 the Cmb2Id grid column reads ManagerID instead, and carandFoo
        ' rebinds MultiColumnCombo2 and drop-down 4 to TAM_DorraVel.
        If LoginTime.TypeProcess = 198 Then
            MultiColumnCombo2.Visible = True
            MultiColumnCombo2.Width = 227
            MultiColumnCombo2.Left = mkeOT_TimeE.Left
            MultiColumnCombo2.Top = mkeOT_TimeTotal.Top
            gexTime.RootTable.Columns("Cmb2Id").Visible = True
            gexTime.RootTable.Columns("Cmb2Id").DataMember = "ManagerID"
            gexTime.RootTable.Columns("Cmb2Id").Width = 250

            carandFoo()
            gexTime.RootTable.Columns("Cmb2Id").Caption = "ขึ้นรถ / จัดอาหาร"
        End If

        If LoginTime.TypeProcess = 182 Then
            MccTAM_TypeOTExIN.Value = False
        End If
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            gexTime.Tables(0).Columns("Food").Visible = True
            gexTime.Tables(0).Columns("dessert").Visible = True
            gexTime.Tables(0).Columns("BusID").Visible = True
            gexTime.Tables(0).Columns("type_food").Visible = True
        End If
        If LoginTime.TypeProcess = 136 Then
            gexTime.Tables(0).Columns("BusID").Visible = True
        End If

        ' For TypeProcess 219 both bus columns are shown. Drop-down 8 starts bound to every stop
        ' and is narrowed per row to the row's bus in loadStation.
        If LoginTime.TypeProcess = 219 Then
            gexTime.Tables(0).Columns("BusID").Visible = True
            gexTime.Tables(0).Columns("StationID").Visible = True
            Load_Bus()
            Load_BusStop()

        End If

        ' LoadSelect can call Load_Bus again, which clears PNT_Bus and refills it, so the bus list
        ' is not doubled.
        LoadSelect()

        Select Case LoginTime.TypeProcess
            Case 284
                gexTime.Tables(0).Columns("Memo_").Visible = True

            Case 302
                gexTime.Tables(0).Columns("BusID").Visible = True
            Case 213
                MccTAM_TypeOTExIN.Visible = False
            Case 324
                gexTime.Tables(0).Columns("type_food").Visible = True
                gexTime.Tables(0).Columns("type_food").Caption = "ขอใช้รถ"
                gexTime.Tables(0).Columns("type_food").Width = 80
            Case 326
                ' Reading Key on a column that does not exist raises, and the Catch adds it. When
                ' the column already exists nothing happens, so the column is added only once.
                Try
                    If gexTime.Tables(0).Columns("FoodThai").Key <> "FoodThai" Then

                    End If
                Catch ex As Exception
                    ' FoodThai shows the row's Food field with an ellipsis button, which
                    ' gexTime_ColumnButtonClick handles by opening the food-list form for the
                    ' row's date.
                    gexTime.Tables(0).Columns.Add("FoodThai")
                    gexTime.Tables(0).Columns("FoodThai").Caption = "รายการอาหาร"
                    gexTime.Tables(0).Columns("FoodThai").DataMember = "Food"
                    gexTime.Tables(0).Columns("FoodThai").EditType = EditType.TextBox
                    gexTime.Tables(0).Columns("FoodThai").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.EllipsisButton

                    gexTime.Tables(0).Columns("FoodThai").Width = 100
                    gexTime.Tables(0).Columns("FoodThai").CellStyle.ForeColor = Color.RoyalBlue
                End Try
            Case 355
                Try
                    If gexTime.Tables(0).Columns("ckOncar").Key <> "ckOncar" Then

                    End If
                Catch ex As Exception
                    ' Check-box column bound to the ckOncar field of each OT row.
                    gexTime.Tables(0).Columns.Add("ckOncar")
                    gexTime.Tables(0).Columns("ckOncar").DataMember = "ckOncar"
                    gexTime.Tables(0).Columns("ckOncar").Caption = "ขึ้นรถ"
                    gexTime.Tables(0).Columns("ckOncar").Width = 80
                    gexTime.Tables(0).Columns("ckOncar").ColumnType = ColumnType.CheckBox
                    gexTime.Tables(0).Columns("ckOncar").EditType = EditType.CheckBox
                End Try

            ' Shows the job-type picker and enlarges GroupBox2, pushing the grid down to make
            ' room. LoadTypeOT must fill TAM_JobTypeOT before drop-down 9 is bound to it.
            Case EmName_VB.P24_Brilanix_Zenranix
                Label10.Visible = True
                mcc_JobType.Visible = True
                Button7.Visible = True
                GroupBox2.Height = 208
                gexTime.Top = 236
                LoadTypeOT()
                DirectCast(gexTime.DropDowns(9), GridEX).SetDataBinding(ds_Table, "TAM_JobTypeOT")
                gexTime.Tables(0).Columns("ID_JotypeOT").Visible = True
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Reloads the job types for the logged-in company. Button7_Click calls it again after its
    ''' editor closes, so mcc_JobType reflects edits.
    ''' </summary>
    Sub LoadTypeOT()
        Try
            ds_Table.Tables("TAM_JobTypeOT").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select *  from TAM_JobTypeOT Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_JobTypeOT", False)
        mcc_JobType.SetDataBinding(ds_Table, "TAM_JobTypeOT")
    End Sub
    ''' <summary>
    ''' Builds the grid drop-downs for bus and food columns that only some TypeProcess values show.
    ''' It reads no form input, so it only depends on Load's order for the drop-down indexes.
    ''' </summary>
    Sub LoadSelect()
        Select Case LoginTime.TypeProcess
            Case EmName_VB.P233_New_work_Out
                'กำหนด  อาหาร 1  และ  อาหาร 2
                Load_Bus()
                Try
                    ds_Note.Tables("Tmp_Eltezo_setFood").Clear()
                Catch ex As Exception

                End Try
                ' The query gives the table its columns, and rows 0 "-", 1 and 2 are then added in
                ' memory after whatever rows it returns. The grid stores No_ values, so 0 displays
                ' as "-".
                sqlStr = "Select  Tmp_Eltezo_setFood.*  from Tmp_Eltezo_setFood Where ID_Company  =  0"
                da_Note.GetDataset(ds_Note, sqlStr, "Tmp_Eltezo_setFood", False)

                Dim row As DataRow
                row = ds_Note.Tables("Tmp_Eltezo_setFood").NewRow
                row("No_") = 0
                row("Name_") = "-"
                ds_Note.Tables("Tmp_Eltezo_setFood").Rows.Add(row)

                row = ds_Note.Tables("Tmp_Eltezo_setFood").NewRow
                row("No_") = 1
                row("Name_") = "อาหาร 1"
                ds_Note.Tables("Tmp_Eltezo_setFood").Rows.Add(row)
                row = ds_Note.Tables("Tmp_Eltezo_setFood").NewRow
                row("No_") = 2
                row("Name_") = "อาหาร 2"
                ds_Note.Tables("Tmp_Eltezo_setFood").Rows.Add(row)

                DirectCast(gexTime.DropDowns(6), GridEX).SetDataBinding(ds_Note, "Tmp_Eltezo_setFood")

                'กำหนด ขนมหวาน  และ ไม่รับประทานของหวาน

                Try
                    ds_Note.Tables("Tmp_Eltezo_setFood2").Clear()
                Catch ex As Exception

                End Try
                ' The same source table is loaded a second time under its own name, so drop-down 7
                ' gets a separate list holding only 0 "-" and 1.
                sqlStr = "Select  Tmp_Eltezo_setFood.*  from Tmp_Eltezo_setFood Where ID_Company  = 0 "
                da_Note.GetDataset(ds_Note, sqlStr, "Tmp_Eltezo_setFood2", False)

                row = ds_Note.Tables("Tmp_Eltezo_setFood2").NewRow
                row("No_") = 0
                row("Name_") = "-"
                ds_Note.Tables("Tmp_Eltezo_setFood2").Rows.Add(row)
                row = ds_Note.Tables("Tmp_Eltezo_setFood2").NewRow
                row("No_") = 1
                row("Name_") = "ขนมหวาน"
                ds_Note.Tables("Tmp_Eltezo_setFood2").Rows.Add(row)

                DirectCast(gexTime.DropDowns(7), GridEX).SetDataBinding(ds_Note, "Tmp_Eltezo_setFood2")

            Case 136
                Load_Bus()

            Case 302
                Load_Bus()
        End Select

    End Sub
    ''' <summary>
    ''' Reloads all buses and appends BusID 0 shown as "-". This is the value gexTime_CellUpdated
    ''' does not change and the one the bus-stop filter matches for the "-" stop.
    ''' </summary>
    Sub Load_Bus()
        Try
            ds_Note.Tables("PNT_Bus").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select  PNT_Bus.*  from PNT_Bus "
        da_Note.GetDataset(ds_Note, sqlStr, "PNT_Bus", False)
        Dim row As DataRow
        row = ds_Note.Tables("PNT_Bus").NewRow
        row("BusID") = 0
        row("BusCode") = "-"
        row("distance") = "-"
        ds_Note.Tables("PNT_Bus").Rows.Add(row)
        DirectCast(gexTime.DropDowns(5), GridEX).SetDataBinding(ds_Note, "PNT_Bus")

    End Sub
    ''' <summary>
    ''' Appends StationID 0 with BusID 0 and "-" text, so a station reset to 0 in
    ''' gexTime_CellUpdated still shows a label.
    ''' </summary>
    Sub Load_BusStop()

        Try
            ds_Note.Tables("PNT_BusStop").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select  *  from PNT_BusStop "
        da_Note.GetDataset(ds_Note, sqlStr, "PNT_BusStop", False)
        Dim row As DataRow
        row = ds_Note.Tables("PNT_BusStop").NewRow
        row("StationID") = 0
        row("BusID") = 0
        row("BusStop") = "-"
        row("Station") = "-"
        ds_Note.Tables("PNT_BusStop").Rows.Add(row)
        DirectCast(gexTime.DropDowns(8), GridEX).SetDataBinding(ds_Note, "PNT_BusStop")
    End Sub
    ''' <summary>
    ''' Public, so it can be called from outside the form. It binds TAM_DorraVel to
    ''' MultiColumnCombo2 and to grid drop-down 4, hides the combo's first column and widens the
    ''' second.
    ''' </summary>
    Public Sub carandFoo()
        Try
            ds_Note.Tables("TAM_DorraVel").Clear()
        Catch ex As Exception

        End Try

        LoadTableMaster.TAM_DorraVel(ds_Note)

        MultiColumnCombo2.SetDataBinding(ds_Note, "TAM_DorraVel")
        DirectCast(gexTime.DropDowns(4), GridEX).SetDataBinding(ds_Note, "TAM_DorraVel")
        gexTime.DropDowns(4).Columns(0).Width = 200

        MultiColumnCombo2.DropDownList.Columns(0).Visible = False
        MultiColumnCombo2.DropDownList.Columns(1).Caption = "ขึ้นรถ / จัดอาหาร"
        MultiColumnCombo2.DropDownList.Columns(1).Width = 200
    End Sub
    ''' <summary>
    ''' Both branches open a modal editor. The reload below refills TAM_JobOT through
    ''' LoadTableMaster, whichever editor was used.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If LoginTime.TypeProcess = 69 Then
            Dim f As New frmjobot
            f.TopMost = True
            f.ShowDialog()
        Else
            Dim f As New frmShifttemplate
            f._Case = "3"
            f.TopMost = True
            f.ShowDialog()
        End If

        ' Both editors open modal, so this reload runs after the editor is closed.
        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
    End Sub

    ''' <summary>
    ''' Type "B" clears the times to the empty mask, shows the rdOT choices and opens txtOTMoney for
    ''' input. Any other type selects rdOT1 and sets the amount to 0, so an insert saves TypeOTBreak
    ''' "1" and OT_Money 0.
    ''' </summary>
    Private Sub mcc_TypeOT_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_TypeOT.CloseUp
        If LoginTime.TypeProcess = 108 And (mcc_TypeOT.Value = "E" Or mcc_TypeOT.Value = "S") Then
            CheckBox2.Visible = True
        Else
            CheckBox2.Visible = False
        End If

        If mcc_TypeOT.Value = "B" Then
            mkeOT_TimeE.Text = ":"
            mkeOT_TimeS.Text = ":"
            mkeOT_TimeTotal.Text = ":"
            rdOT1.Visible = True
            rdOT2.Visible = True
            rdOT3.Visible = True
            txtOTMoney.Text = ""
            txtOTMoney.Visible = True

        Else
            Label7.Visible = True
            Label5.Visible = True
            mkeOT_TimeE.Visible = True
            mkeOT_TimeS.Visible = True
            mkeOT_TimeTotal.Visible = True
            rdOT1.Checked = True
            rdOT1.Visible = False
            rdOT2.Visible = False
            rdOT3.Visible = False
            txtOTMoney.Text = "0"
            txtOTMoney.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the current employee's non-deleted OT rows. Every insert, delete and
    ''' grid save ends by calling it, which discards any unsaved grid edits.
    ''' </summary>
    Sub LoadOT()
        Try
            ds_Table.Tables("TAP_OTNormal").Clear()
        Catch ex As Exception

        End Try
        ' With welnoVio, rows from ccbDate to ccbEDate are loaded. Otherwise the whole month of
        ' ccbDate is loaded, so any day in April loads all of April. Both queries skip deleted
        ' rows and list the newest date first.
        If welnoVio = True Then
            sqlStr = "Select  TAP_OTNormal.*,convert(varchar(1),travel_rentador) as travel_rentador1 " & _
                                                 "From TAP_OTNormal" & _
                                                " Where  (TAP_OTNormal.OT_Date >='" & ConvertDate(ccbDate.Value.Date) & "' " & _
                                                "and TAP_OTNormal.OT_Date <='" & ConvertDate(ccbEDate.Value.Date) & "'      )   " & _
                                                "and   TAP_OTNormal.PersonID=" & IDEmp & _
                                                "  and TAP_OTNormal.StatusDel=0 " & _
                                                " Order by TAP_OTNormal.OT_Date Desc "
        Else
            sqlStr = "Select  TAP_OTNormal.*,convert(varchar(1),travel_rentador) as travel_rentador1  " & _
                                                "From TAP_OTNormal" & _
                                               " Where  ( year(TAP_OTNormal.OT_Date)=" & ccbDate.Value.Year & _
                                               " and  month(TAP_OTNormal.OT_Date)=" & ccbDate.Value.Month & " )  " & _
                                               "and   TAP_OTNormal.PersonID=" & IDEmp & _
                                               "  and TAP_OTNormal.StatusDel=0 " & _
                                               " Order by TAP_OTNormal.OT_Date Desc "
        End If

        ' da_OT both loads TAP_OTNormal here and saves it in gexTime_KeyUp.
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)
        gexTime.SetDataBinding(ds_Table, "TAP_OTNormal")
    End Sub
    ''' <summary>
    ''' Looks an employee up by PersonCode within the login's person filter, doubling quotes in the
    ''' code. A match sets IDEmp and the name. No match sets IDEmp to 0 and clears the name, which
    ''' makes Button1_Click return without saving. The grid is reloaded either way.
    ''' </summary>
    Sub Load_Emp(ByVal Code_ As String)

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlPerson & "  " & _
                   LoginTime.sqlForm & LoginTime.L_Wh & _
                   " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            ' IDEmp is an Integer, so the text read here is converted on assignment.
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""

        Else
            IDEmp = 0
            TextBox1.Text = ""

        End If
        LoadOT()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Key code 13 is Enter, so the lookup runs only when the user confirms the code.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
            If LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
                Load_shiftDay(ccbDate.Value, IDEmp)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The total is recalculated only when ccbDate holds a date.
    ''' </summary>
    Private Sub mkeOT_TimeS_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mkeOT_TimeS.KeyPress
        If ccbDate.IsNullDate = True Then
        Else
            CTime()
        End If

    End Sub
    ''' <summary>
    ''' Shows the shift for one day in TextBox4. The planned shift comes from the employee's shift
    ''' template detail for that month, and the shift stored in TAM_Work for the same day wins when
    ''' it is not empty. For 15 March both queries read column DS15. TextBox3 is cleared for a new
    ''' entry.
    ''' </summary>
    Sub Load_shiftDay(ByVal Td As Date, ByVal tmpID As String)
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        ds.Clear()
        Reset()
        Dim _tmpShift_, _tmpShiftReal As String
        _tmpShift_ = ""
        _tmpShiftReal = ""

        sqlStr = " SELECT ID_Shifttemplate FROM  TAP_DataTime  Where PersonID=" & Val(tmpID)
        da.GetDataset(ds, sqlStr, "Person", False)
        If ds.Tables("Person").Rows.Count > 0 And Trim(da.DS_GetColum(Me, ds, "ID_Shifttemplate", "Person") & "") <> "" Then

            ' The column name is built from the day, so day 15 reads DS15 and DB15 for the
            ' template's month and year.
            sqlStr = " SELECT DS" & Td.Day & " , DB" & Td.Day & "       FROM  TAM_ShifttemplateDetail Where  ID_Shifttemplate=" & Val(da.DS_GetColum(Me, ds, "ID_Shifttemplate", "Person") & "") & " and  work_Month= " & Td.Month & "  and  Work_Year=" & Td.Year
            da.GetDataset(ds, sqlStr, "DS_1", False)
            If ds.Tables("DS_1").Rows.Count > 0 Then
                _tmpShift_ = da.DS_GetColum(Me, ds, "DS" & Td.Day, "DS_1") & ""
            End If
        End If




        sqlStr = " SELECT DS" & Td.Day & ",DB" & Td.Day & "   FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & Td.Month & "  and  Work_Year=" & Td.Year
        da.GetDataset(ds, sqlStr, "DS", False)
        If ds.Tables("DS").Rows.Count > 0 Then
            _tmpShiftReal = da.DS_GetColum(Me, ds, "DS" & Td.Day, "DS") & ""
        End If
        ' An empty TAM_Work value, or no row for that month, falls back to the template shift,
        ' which is itself "" when none is found.
        If _tmpShiftReal = "" Then
            TextBox4.Text = _tmpShift_
        Else
            TextBox4.Text = _tmpShiftReal
        End If

        TextBox3.Text = ""
    End Sub
    ''' <summary>
    ''' Writes a shift into TAM_Work for one day. Without a row for that employee, month and year,
    ''' it inserts one with 155 day columns in five groups of 31. Only the day's DS gets Shift_ and
    ''' its CKH gets ckhd, while the rest are "" or False. With a row, only that day's CKH and DS
    ''' are updated.
    ''' </summary>
    Sub add_shift(ByVal Shift_ As String, ByVal tmpID As String, ByVal DT As Date, ByVal ckhd As Integer)
        cExecute = New connExecute("")
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        ds.Clear()
        Reset()
        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & DT.Month & "  and  Work_Year=" & DT.Year

        da.GetDataset(ds, sqlStr, "DS", False)
        If ds.Tables("DS").Rows.Count <= 0 Then
            cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, " & _
                 "DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24," & _
                 "DS25, DS26, DS27, DS28, DS29, DS30, DS31  " & _
                ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, " & _
                "DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " & _
                ",  CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, " & _
                "CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, " & _
                "CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   " & _
                ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, " & _
                "CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, " & _
                "CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, " & _
                "CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, " & _
                "CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, " & _
                "CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, " & _
                "CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, " & _
                "CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, " & _
                "CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) " & _
                "VALUES(" & _
                DT.Year & "," & _
                DT.Month & "," & tmpID & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?,?,?,?,?,?" & _
                ",?,?,?,?,?)"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            ' The type list covers @p1 to @p93: 62 "NV" for the DS and DB groups, then 31 "B" for
            ' CKH. The two CKOT groups get their type through sqlParameter_Value inside the loop.
            cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                             "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                             "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                             "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                             "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                             "NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;" & _
                             "NV;NV;" & _
                             "B;B;B;B;B;B;B;B;B;B;" & _
                             "B;B;B;B;B;B;B;B;B;B;" & _
                             "B;B;B;B;B;B;B;B;B;B;" & _
                             "B")

            ' Parameter k is DS, k+31 is DB, k+62 is CKH, k+93 is CKOTDS and k+124 is CKOTDB. For
            ' day 5 the shift goes in @p5 and ckhd in @p67, while @p36, @p98 and @p129 get "" or
            ' False.
            For k As Integer = 1 To 31
                If k = DT.Day Then
                    cExecute.parameter("@p" & k, Trim(Shift_))
                    cExecute.parameter("@p" & k + 31, "")
                    cExecute.parameter("@p" & k + 62, ckhd)
                    cExecute.sqlParameter_Value("@p" & k + 93, "B", False)
                    cExecute.sqlParameter_Value("@p" & k + 124, "B", False)
                Else
                    cExecute.parameter("@p" & k, "")
                    cExecute.parameter("@p" & k + 31, "")
                    cExecute.parameter("@p" & k + 62, False)
                    cExecute.sqlParameter_Value("@p" & k + 93, "B", False)
                    cExecute.sqlParameter_Value("@p" & k + 124, "B", False)
                End If
            Next
            cExecute.ExecuteNonQuery()

        Else
            ' Only the day's CKH and DS change, and the other days in the row stay as they were.
            ' Quotes in the shift text are doubled.
            cmdsqlStr = " Update TAM_Work set CKH" & DT.Day & "=" & ckhd & " ,  DS" & DT.Day & "='" & Replace(Shift_, "'", "''") & "' Where  Work_Year=" & DT.Year & " and work_Month=" & DT.Month & " and PersonID=" & tmpID
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Inserts one OT record per chosen day, skipping days that already have a record, then may
    ''' store a shift and finally reloads the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The first word of TextBox1 is the key every log entry in this method is written under.
        tmpPersonCode = TextBox1.Text.Trim.Split(" ")
        Dim CK As Boolean
        ' Nothing is saved without an OT type or an employee.
        If mcc_TypeOT.Text = "" Or IDEmp = 0 Then
            Exit Sub
        End If
        Dim OTType As String = " "


        ' For these modes the duplicate check only matches records of the same shift order.
        ' RadioButton1 matches records not marked '2' (including null), and otherwise only '2'.
        ' This agrees with @p14, which saves "1" or "2" from the same radio button.
        If LoginTime.Type_CaseProgram = 1 Or LoginTime.TypeProcess = EmName_VB.P33_Pigeon Or Ck_TypeProgram_Telrovik_Hotel = 1 Then
            If RadioButton1.Checked = True Then
                OTType = " and ( TAP_OTNormal.CK_ShiftOrder2 <> '2' or  TAP_OTNormal.CK_ShiftOrder2 is null )"
            Else
                OTType = "  and TAP_OTNormal.CK_ShiftOrder2 ='2'  "
            End If

        End If

        ' CK is true only for a single-day range, and the duplicate warning is shown only then.
        ' Over several days, days that already have a record are skipped without a message. The
        ' list-of-days path uses the same flag.
        If ccbDate.Value.Date = ccbEDate.Value.Date Then
            CK = True
        Else
            CK = False
        End If
        Dim DT As Date = ccbDate.Value.Date
        ' An empty TextBox2 means the ccbDate to ccbEDate range. Otherwise TextBox2 is read as a
        ' comma-separated list of days in ccbDate's month.
        If TextBox2.Text.Trim = "" Then
            ' An end date before the start date saves nothing.
            If DT > ccbEDate.Value.Date Then Exit Sub
            ' The body runs before the condition is tested. The guard above keeps a reversed range
            ' out, and 1 to 3 April checks and inserts for the 1st, 2nd and 3rd.
            Do
                'Check
                Try
                    ds_Table.Tables("ckOT").Clear()
                Catch ex As Exception

                End Try

                ' Duplicate means a non-deleted record for the same employee, OT type and date,
                ' narrowed by OTType. Only whether a row exists matters.
                sqlStr = "Select top 1 TAP_OTNormal.* " & _
                                    "From TAP_OTNormal" & _
                                   " Where  " & _
                                   " TAP_OTNormal.PersonID=" & IDEmp & _
                                   "  and TAP_OTNormal.StatusDel=0 and TAP_OTNormal.TypeOT='" & mcc_TypeOT.Value & "' " & _
                                   " and  TAP_OTNormal.OT_Date='" & ConvertDate(DT.Date) & "'" & _
                                   OTType & _
                                   " Order by TAP_OTNormal.OT_Date Desc "
                da_Table.GetDataset(ds_Table, sqlStr, "ckOT", False)

                If ds_Table.Tables("ckOT").Rows.Count > 0 Then
                    If CK = True Then
                        MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Else


                    cExecute = New connExecute("")
                    ' This date-range insert has 19 columns: @p17 is Travel_Rentador, @p18 Cmb2Id
                    ' and @p19 ID_JotypeOT. Keep the column list, the placeholder count and the @p
                    ' numbers in step.
                    cmdsqlStr = " INSERT INTO TAP_OTNormal(PersonID, TypeOT, OT_Date, OT_TimeS, OT_TimeE, OT_TotalTime, TypeOTBreak, OT_Money, Approve, User_Approve, StatusDel, ID_JobOT,Type_OT,CK_ShiftOrder2,OT_comment,ckpay_AfterOT,Travel_Rentador,Cmb2Id  ,ID_JotypeOT ) " & _
                                "VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ,? )"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    ' The second argument of sqlParameter_Value is the parameter type, here a
                    ' number for the PersonID.
                    cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
                    cExecute.sqlParameter_Value("@p2", "NV", mcc_TypeOT.Value)
                    cExecute.sqlParameter_Value("@p3", "D", DT.Date)
                    cExecute.sqlParameter_Value("@p4", "NV", CkTimeString(mkeOT_TimeS.Text))
                    cExecute.sqlParameter_Value("@p5", "NV", CkTimeString(mkeOT_TimeE.Text))
                    cExecute.sqlParameter_Value("@p6", "NV", CkTimeString(mkeOT_TimeTotal.Text))
                    ' These follow the radio buttons that mcc_TypeOT_CloseUp shows or resets: 1, 2
                    ' or 3 for the checked one.
                    If rdOT1.Checked = True Then
                        cExecute.sqlParameter_Value("@p7", "NV", "1")
                    End If
                    If rdOT2.Checked = True Then
                        cExecute.sqlParameter_Value("@p7", "NV", "2")
                    End If
                    If rdOT3.Checked = True Then
                        cExecute.sqlParameter_Value("@p7", "NV", "3")
                    End If

                    cExecute.sqlParameter_Value("@p8", "I", Val(txtOTMoney.Text))
                    ' New records start with Approve "A". User_Approve here records the user name
                    ' and a timestamp, while the list-of-days path stores "".
                    cExecute.sqlParameter_Value("@p9", "NV", "A")
                    cExecute.sqlParameter_Value("@p10", "NV", Log_userName & "-" & Format(Now, "dd/MMM/yyyy HH:mm:ss"))
                    cExecute.sqlParameter_Value("@p11", "B", 0)
                    If mcc_Job.Text = "" Then
                        cExecute.sqlParameter_Value("@p12", "NM", 0)
                    Else
                        cExecute.sqlParameter_Value("@p12", "NM", Val(mcc_Job.Value & ""))
                    End If
                    If MccTAM_TypeOTExIN.Text = "" Then
                        cExecute.sqlParameter_Value("@p13", "NM", 0)
                    Else
                        cExecute.sqlParameter_Value("@p13", "NM", MccTAM_TypeOTExIN.Value)
                    End If
                    If RadioButton1.Checked = True Then
                        cExecute.sqlParameter_Value("@p14", "NV", "1")
                    Else
                        cExecute.sqlParameter_Value("@p14", "NV", "2")
                    End If
                    cExecute.sqlParameter_Value("@p15", "NV", txtOT_comment.Text)
                    If CheckBox2.Checked = True Then
                        cExecute.sqlParameter_Value("@p16", "NV", "1")
                    Else
                        cExecute.sqlParameter_Value("@p16", "NV", "0")
                    End If

                    ' ComboBox1 is shown only for TypeProcess 73 but its value is also used when
                    ' Type_CaseProgram is 1.
                    If LoginTime.Type_CaseProgram = 1 Or LoginTime.TypeProcess = 73 Then
                        cExecute.sqlParameter_Value("@p17", "I", ComboBox1.SelectedIndex + 1)
                    Else
                        cExecute.sqlParameter_Value("@p17", "I", "0")
                    End If
                    ' A NULL Cmb2Id is stored unless MultiColumnCombo2 was set up for this
                    ' TypeProcess in Load.
                    If LoginTime.TypeProcess = EmName_VB.P85_Galmeno Then
                        cExecute.sqlParameter_Value("@p18", "I", Val(MultiColumnCombo2.Value & ""))
                    Else
                        cExecute.sqlParameter_Value("@p18", "I", DBNull.Value)

                    End If

                    If LoginTime.TypeProcess = EmName_VB.P24_Brilanix_Zenranix Then
                        If mcc_JobType.Text = "" Then
                            cExecute.sqlParameter_Value("@p19", "NM", DBNull.Value)
                        Else
                            cExecute.sqlParameter_Value("@p19", "NM", mcc_JobType.Value)
                        End If
                    Else
                        cExecute.sqlParameter_Value("@p19", "NM", DBNull.Value)
                    End If

                    cExecute.ExecuteNonQuery()
                    ' The log records "Add" with the date and the typed times, for example
                    ' "05/04/24 17:00-19:00".
                    Old_DaTA = "Add"
                    New_DaTA = "" & Format(DT.Date, "dd/MM/yy") & " " & mkeOT_TimeS.Text & "-" & mkeOT_TimeE.Text
                    UpdateLogfile("OT byUser", Old_DaTA, New_DaTA, tmpPersonCode(0))

                End If
                ' Advances one day. The loop ends after ccbEDate is passed.
                DT = DT.AddDays(1)
            Loop While DT.Date <= ccbEDate.Value.Date
        Else

            ' Example: "3, 10,x,31" in February inserts days 3 and 10 only. "x" does not parse,
            ' and February has no 31st.
            Dim Tmp() = Split(TextBox2.Text, ",")
            Dim dayNo As Integer
            For I As Integer = 0 To Tmp.Length - 1
                ' Each entry is a day in the month and year of ccbDate. An empty entry, a
                ' non-number, or a day that month lacks is skipped.
                If Not Integer.TryParse(CStr(Tmp(I)).Trim, dayNo) OrElse dayNo < 1 OrElse dayNo > Date.DaysInMonth(ccbDate.Value.Year, ccbDate.Value.Month) Then Continue For
                DT = New Date(ccbDate.Value.Year, ccbDate.Value.Month, dayNo)
                'Check
                Try
                    ds_Table.Tables("ckOT").Clear()
                Catch ex As Exception

                End Try

                sqlStr = "Select top 1 TAP_OTNormal.* " & _
                                    "From TAP_OTNormal" & _
                                   " Where  " & _
                                   " TAP_OTNormal.PersonID=" & IDEmp & _
                                   "  and TAP_OTNormal.StatusDel=0 and TAP_OTNormal.TypeOT='" & mcc_TypeOT.Value & "' " & _
                                   " and  TAP_OTNormal.OT_Date='" & ConvertDate(DT.Date) & "'" & _
                                   OTType & _
                                   " Order by TAP_OTNormal.OT_Date Desc "
                da_Table.GetDataset(ds_Table, sqlStr, "ckOT", False)

                If ds_Table.Tables("ckOT").Rows.Count > 0 Then
                    If CK = True Then
                        MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Else


                    cExecute = New connExecute("")
                    ' The list-of-days insert has 18 columns and no Travel_Rentador. From here
                    ' @p17 is Cmb2Id and @p18 is ID_JotypeOT, one less than in the date-range
                    ' insert.
                    cmdsqlStr = " INSERT INTO TAP_OTNormal(PersonID, TypeOT, OT_Date, OT_TimeS, OT_TimeE, OT_TotalTime, TypeOTBreak, OT_Money, Approve, User_Approve, StatusDel, ID_JobOT,Type_OT,CK_ShiftOrder2,OT_comment,ckpay_AfterOT,Cmb2Id ,ID_JotypeOT) " & _
                                "VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?  ,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
                    cExecute.sqlParameter_Value("@p2", "NV", mcc_TypeOT.Value)
                    cExecute.sqlParameter_Value("@p3", "D", DT.Date)
                    cExecute.sqlParameter_Value("@p4", "NV", CkTimeString(mkeOT_TimeS.Text))
                    cExecute.sqlParameter_Value("@p5", "NV", CkTimeString(mkeOT_TimeE.Text))
                    cExecute.sqlParameter_Value("@p6", "NV", CkTimeString(mkeOT_TimeTotal.Text))
                    If rdOT1.Checked = True Then
                        cExecute.sqlParameter_Value("@p7", "NV", "1")
                    End If
                    If rdOT2.Checked = True Then
                        cExecute.sqlParameter_Value("@p7", "NV", "2")
                    End If
                    If rdOT3.Checked = True Then
                        cExecute.sqlParameter_Value("@p7", "NV", "3")
                    End If

                    cExecute.sqlParameter_Value("@p8", "I", Val(txtOTMoney.Text))
                    cExecute.sqlParameter_Value("@p9", "NV", "A")
                    ' This path stores an empty User_Approve, unlike the date-range path.
                    cExecute.sqlParameter_Value("@p10", "NV", "")
                    cExecute.sqlParameter_Value("@p11", "B", 0)
                    If mcc_Job.Text = "" Then
                        cExecute.sqlParameter_Value("@p12", "NM", 0)
                    Else
                        cExecute.sqlParameter_Value("@p12", "NM", Val(mcc_Job.Value & ""))
                    End If
                    If MccTAM_TypeOTExIN.Text = "" Then
                        cExecute.sqlParameter_Value("@p13", "NM", 0)
                    Else
                        cExecute.sqlParameter_Value("@p13", "NM", MccTAM_TypeOTExIN.Value)

                    End If
                    If RadioButton1.Checked = True Then
                        cExecute.sqlParameter_Value("@p14", "NV", "1")
                    Else
                        cExecute.sqlParameter_Value("@p14", "NV", "2")
                    End If
                    cExecute.sqlParameter_Value("@p15", "NV", txtOT_comment.Text)
                    If CheckBox2.Checked = True Then
                        cExecute.sqlParameter_Value("@p16", "NV", "1")
                    Else
                        cExecute.sqlParameter_Value("@p16", "NV", "0")
                    End If

                    If LoginTime.TypeProcess = EmName_VB.P85_Galmeno Then
                        cExecute.sqlParameter_Value("@p17", "I", Val(MultiColumnCombo2.Value & ""))
                    Else
                        cExecute.sqlParameter_Value("@p17", "I", DBNull.Value)

                    End If

                    If LoginTime.TypeProcess = EmName_VB.P24_Brilanix_Zenranix Then
                        If mcc_JobType.Text = "" Then
                            cExecute.sqlParameter_Value("@p18", "NM", DBNull.Value)
                        Else
                            cExecute.sqlParameter_Value("@p18", "NM", mcc_JobType.Value)
                        End If
                    Else
                        cExecute.sqlParameter_Value("@p18", "NM", DBNull.Value)
                    End If

                    cExecute.ExecuteNonQuery()
                    ' The log entry is written only for days that are inserted.
                    Old_DaTA = "Add"
                    New_DaTA = Format(DT.Date, "dd/MM/yy") & " " & mkeOT_TimeS.Text & "-" & mkeOT_TimeE.Text
                    UpdateLogfile("OT byUser", Old_DaTA, New_DaTA, tmpPersonCode(0))

                End If
            Next
        End If


        ' The shift in TextBox3 is stored only for ccbDate, even when a range or list of days was
        ' saved, and CheckBox1 decides the CKH flag.
        If LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then

            If TextBox3.Text.Trim <> "" Then
                If CheckBox1.Checked = True Then

                    add_shift(Trim("" + TextBox3.Text), IDEmp, ccbDate.Value.Date, 1)
                Else
                    add_shift(Trim("" + TextBox3.Text), IDEmp, ccbDate.Value.Date, 0)
                End If
            End If

        End If

        ' The success message is shown even when every day was skipped as a duplicate.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadOT()
    End Sub

    ''' <summary>
    ''' Marks one record deleted by setting StatusDel=1 inside a transaction. LoadOT skips such
    ''' rows. The record is the row DS_GetColum reads from TAP_OTNormal, and the log notes its date,
    ''' times and approve status.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
                       MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Nothing is deleted while the grid has no rows, though the grid is reloaded anyway.
            If ds_Table.Tables("TAP_OTNormal") IsNot Nothing AndAlso ds_Table.Tables("TAP_OTNormal").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Update  TAP_OTNormal set StatusDel=1 " & _
                              "Where TAP_OTNormal.ID_OTNormal=" & da_Table.DS_GetColum(Me, ds_Table, "ID_OTNormal", "TAP_OTNormal") & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                tmpPersonCode = TextBox1.Text.Trim.Split(" ")
                Old_DaTA = "Del"
                New_DaTA = "" & _
                       "" & Format(da_Table.DS_GetColum(Me, ds_Table, "OT_Date", "TAP_OTNormal"), "dd/MM/yy") & " " & _
                      da_Table.DS_GetColum(Me, ds_Table, "OT_TimeS", "TAP_OTNormal") & _
                      "-" & da_Table.DS_GetColum(Me, ds_Table, "OT_TimeE", "TAP_OTNormal")
                New_DaTA &= "[สถานะ-" & da_Table.DS_GetColum(Me, ds_Table, "Approve", "TAP_OTNormal") & "]"
                UpdateLogfile("OT byUser", Old_DaTA, New_DaTA, tmpPersonCode(0))

            End If
        End If
        LoadOT()
    End Sub

    ''' <summary>
    ''' Opens the person search with this form as fMe. _Find is the Public method here that takes a
    ''' PersonID.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmSearchPerson
        frm.Case_ = "frmOTbyUser"
        frm.fMe = Me
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Same lookup as Load_Emp but by PersonID, with the ID passed through Val. It also fills
    ''' txtEmp with the found code, or clears it when nothing matches.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlPerson & "  " & _
                   LoginTime.sqlForm & LoginTime.L_Wh & _
                   " and PNT_Person.PersonID=" & Val(ID) & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""

        Else
            IDEmp = 0
            TextBox1.Text = ""
            txtEmp.Text = ""

        End If
        LoadOT()
    End Sub

    ''' <summary>
    ''' Recalculates the total after each key in the end time, once ccbDate holds a date.
    ''' </summary>
    Private Sub mkeOT_TimeE_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mkeOT_TimeE.KeyUp
        If ccbDate.IsNullDate = True Then
        Else
            CTime()
        End If
    End Sub

    ''' <summary>
    ''' For TypeProcess 219, choosing a different bus resets the row's station to 0 ("-"), since the
    ''' old stop may belong to another bus. busid holds the value captured in gexTime_UpdatingCell
    ''' before the change.
    ''' </summary>
    Private Sub gexTime_CellUpdated(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.CellUpdated
        If LoginTime.TypeProcess = 219 Then
            If e.Column.Key = "BusID" Then
                If busid <> gexTime.GetValue("BusID") & "" Then
                    gexTime.SetValue("StationID", 0)

                End If
            End If
            If e.Column.Key = "StationID" Then
                ' Rebinding to the full stop list lets every row display its station, not just
                ' stops of the filtered bus.
                DirectCast(gexTime.DropDowns(8), GridEX).SetDataBinding(ds_Note, "PNT_BusStop")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared between gexTime_UpdatingCell, which captures the bus before an edit, and
    ''' gexTime_CellUpdated, which compares against it after the edit.
    ''' </summary>
    Dim busid As String = ""
    Private Sub gexTime_UpdatingCell(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gexTime.UpdatingCell
        If LoginTime.TypeProcess = 219 Then
            If e.Column.Key = "BusID" Then
                busid = gexTime.GetValue("BusID") & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opening the station list narrows it to stops of the row's bus. With no bus chosen, the full
    ''' list stays, and any error while filtering is ignored.
    ''' </summary>
    Private Sub gexTime_DropDown(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.DropDown
        If LoginTime.TypeProcess = 219 Then
            If e.Column.Key = "StationID" Then
                Try
                    If Not (gexTime.GetValue("BusID") & "" = "") Then
                        loadStation()

                    End If

                Catch ex As Exception

                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Drop-down 8 is bound to a filtered view. gexTime_DropDownHide and gexTime_CellUpdated bind
    ''' it back to the full table.
    ''' </summary>
    Public Sub loadStation()
        Dim dv As New DataView(ds_Note.Tables("PNT_BusStop"))
        dv.RowFilter = "BusID=" & gexTime.GetValue("BusID")
        DirectCast(gexTime.DropDowns(8), GridEX).SetDataBinding(dv, "")
    End Sub

    ''' <summary>
    ''' Enter in the grid recomputes the current row's total, commits the edit, logs changes, writes
    ''' every pending change to TAP_OTNormal through da_OT and reloads the grid. Only changes to
    ''' TypeOT, OT_TimeS or OT_TimeE are logged, though every changed column is saved.
    ''' </summary>
    Private Sub gexTime_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexTime.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then
            CTime2()
            gexTime.UpdateData()
            ' The view lists only rows whose current values differ from the values loaded, so
            ' added or deleted rows are never logged here.
            Dim changesViewItv As New DataView(ds_Table.Tables("TAP_OTNormal"), Nothing, Nothing, _
            DataViewRowState.ModifiedCurrent)
            For i As Integer = 0 To changesViewItv.Count - 1

                If changesViewItv(i).Row("TypeOT", DataRowVersion.Original) & "" <> changesViewItv(i).Row("TypeOT") & "" _
                    Or changesViewItv(i).Row("OT_TimeS", DataRowVersion.Original) & "" <> changesViewItv(i).Row("OT_TimeS") & "" _
                    Or changesViewItv(i).Row("OT_TimeE", DataRowVersion.Original) & "" <> changesViewItv(i).Row("OT_TimeE") & "" Then

                    ' Both log strings read date, type, start and end, for example
                    ' "05/04/24,<type>,17:00,19:00", with the loaded values in Old_DaTA and the
                    ' edited ones in New_DaTA.
                    Old_DaTA = Format(changesViewItv(i)("OT_Date"), "dd/MM/yy") & "," & _
                                changesViewItv(i).Row("TypeOT", DataRowVersion.Original) & "," & _
                                changesViewItv(i).Row("OT_TimeS", DataRowVersion.Original) & "," & _
                                changesViewItv(i).Row("OT_TimeE", DataRowVersion.Original)
                    New_DaTA = Format(changesViewItv(i)("OT_Date"), "dd/MM/yy") & "," & _
                               changesViewItv(i).Row("TypeOT") & "," & _
                               changesViewItv(i).Row("OT_TimeS") & "," & _
                               changesViewItv(i).Row("OT_TimeE")
                    UpdateLogfile("Edit OT byUser", Old_DaTA, New_DaTA, TextBox1.Text)

                End If

            Next

            ' Ends any pending binding edit so the last change is part of the save.
            Me.BindingContext(ds_Table, "TAP_OTNormal").EndCurrentEdit()
            da_OT.Update(ds_Table, "TAP_OTNormal")

            gexTime.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexTime.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            LoadOT()
            gexTime.MoveFirst()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a start date resets the end date to match, making the range a single day until
    ''' ccbEDate is changed.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        ccbEDate.Value = ccbDate.Value
        LoadOT()
        If LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
            Load_shiftDay(ccbDate.Value, IDEmp)
        End If
    End Sub

    Public CkShow As Boolean = False

    Private Sub frmOTbyUser_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        CkShow = False
    End Sub

    ''' <summary>
    ''' Copies the chosen note into the comment box, unless the dialog returns an empty ST.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New FrmSelectNoteOT
        f.TopMost = True
        f.ShowDialog()

        If Not f.ST = "" Then
            txtOT_comment.Text = f.ST
        End If
    End Sub

    Private Sub txtEmp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.TextChanged

    End Sub

    ''' <summary>
    ''' The presets can change in the editor, so the preset list is reloaded after it closes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim f As New frmsetOTSelect
        f.TopMost = True
        f.ShowDialog()
        getNoteLeave()
    End Sub
    ''' <summary>
    ''' Clears MultiColumnCombo1's bindings, reloads TAM_ConfigOT and binds the combo to it.
    ''' </summary>
    Sub getNoteLeave()
        MultiColumnCombo1.DataBindings.Clear()
        Try
            ds_Note.Tables("TAM_ConfigOT").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT TAM_ConfigOT.* FROM  TAM_ConfigOT  "
        da_Note.GetDataset(ds_Note, sqlStr, "TAM_ConfigOT", False)
        MultiColumnCombo1.SetDataBinding(ds_Note, "TAM_ConfigOT")
    End Sub

    ''' <summary>
    ''' Copies the chosen preset's start, end and total into the entry boxes. The total comes from
    ''' the preset rather than from CTime.
    ''' </summary>
    Private Sub MultiColumnCombo1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiColumnCombo1.CloseUp

        mkeOT_TimeS.Text = DirectCast(MultiColumnCombo1.DropDownList, GridEX).GetValue("OTS")
        mkeOT_TimeE.Text = DirectCast(MultiColumnCombo1.DropDownList, GridEX).GetValue("OTE") & ""
        mkeOT_TimeTotal.Text = DirectCast(MultiColumnCombo1.DropDownList, GridEX).GetValue("Total_") & ""


    End Sub
    ''' <summary>
    ''' cmb2id is cast to int so it has the same type as the integer Cmb2Id saved from
    ''' Val(MultiColumnCombo2.Value).
    ''' </summary>
    Sub Cmb2ID()
        Try
            ds_Note.Tables("Cmb2").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "select CAST(cmb2id as int) as cmb2id, Cmb2Code, Cmb2NameT , Cmb2NameE from PNM_Cmb2 "

        da_Note.GetDataset(ds_Note, sqlStr, "Cmb2", False)
        MultiColumnCombo2.SetDataBinding(ds_Note, "Cmb2")
        DirectCast(gexTime.DropDowns(4), GridEX).SetDataBinding(ds_Note, "Cmb2")
    End Sub

    ''' <summary>
    ''' Exports only when the grid has rows. A copy of TAP_OTNormal goes to the export form,
    ''' together with the grid itself and the employee name as the file heading. ExportExcel runs
    ''' between ckTE and ckTh.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If ds_Table.Tables("TAP_OTNormal") IsNot Nothing AndAlso ds_Table.Tables("TAP_OTNormal").Rows.Count > 0 Then
            'Export Excel
            Dim frm As New frmExportProcess
            frm.Old_DaTA_ = "Export Excel"
            frm.New_DaTA_ = Me.Name
            frm.ds_.Tables.Add(ds_Table.Tables("TAP_OTNormal").Copy)
            frm.gdxExport = gexTime

            frm.StrToHeadFile = TextBox1.Text()
            ckTE()
            frm.ExportExcel()
            ckTh()
        End If
    End Sub

    ''' <summary>
    ''' After any drop-down closes, stops are rebound to the full list, undoing the filter from
    ''' loadStation.
    ''' </summary>
    Private Sub gexTime_DropDownHide(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.DropDownHideEventArgs) Handles gexTime.DropDownHide
        If LoginTime.TypeProcess = 219 Then
            DirectCast(gexTime.DropDowns(8), GridEX).SetDataBinding(ds_Note, "PNT_BusStop")
        End If
    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow
    End Sub

    ''' <summary>
    ''' Opens the food-list form for the clicked row's OT_Date.
    ''' </summary>
    Private Sub gexTime_ColumnButtonClick(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.ColumnButtonClick
        If e.Column.Key = "FoodThai" Then
            Dim frm As New frmAddListFoodThai
            frm.Case_ = 1
            frm.ccbDate.Value = gexTime.GetValue("OT_Date")
            frm.TopMost = True
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Job types can change in the editor, so LoadTypeOT refreshes them after it closes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim f As New frmtypejobot
        f.TopMost = True
        f.ShowDialog()
        LoadTypeOT()
    End Sub

    ''' <summary>
    ''' Length of the time span S to E as "hh:mm", across midnight when E is earlier, or ""
    ''' while either time is incomplete.
    ''' </summary>
    Private Function SpanText(ByVal S As String, ByVal E As String) As String
        ' Example: S "22:30" and E "01:15" give -21:15, one day is added, and the result is
        ' "03:45". Equal times give "00:00". A mask still showing ":" fails TryParse and returns
        ' "".
        Dim tS, tE As TimeSpan
        If Not TimeSpan.TryParse(S.Trim, tS) OrElse Not TimeSpan.TryParse(E.Trim, tE) Then Return ""
        Dim t As TimeSpan = tE - tS
        If t.Ticks < 0 Then t = t.Add(TimeSpan.FromDays(1))
        Return Format(Int(t.TotalHours), "00") & ":" & Format(t.Minutes, "00")
    End Function

    ''' <summary>
    ''' Puts the length of the typed OT span into the total box.
    ''' </summary>
    Sub CTime()
        ' An empty result leaves the old total in place, so a half-typed time does not clear it.
        Dim t As String = SpanText(mkeOT_TimeS.Text, mkeOT_TimeE.Text)
        If t <> "" Then mkeOT_TimeTotal.Text = t
    End Sub

    ''' <summary>
    ''' Puts the length of the current grid row's OT span into its OT_TotalTime.
    ''' </summary>
    Sub CTime2()
        ' With no current grid row there is nothing to update. This runs before UpdateData, so the
        ' total is saved with the same Enter press.
        If gexTime.GetRow() Is Nothing Then Exit Sub
        Dim t As String = SpanText(gexTime.GetValue("OT_TimeS") & "", gexTime.GetValue("OT_TimeE") & "")
        If t <> "" Then gexTime.SetValue("OT_TotalTime", t)
    End Sub
End Class
