''' <summary>
''' Lets a user choose one per-employee setting column of TAP_DataTime, view it for a filtered list
''' of employees in gexPerson, and write the edited values back to the database. On load, lookup
''' tables and filter handlers are set up, then Add_Data builds the in-memory "TypeClolum" list of
''' selectable columns. Each entry's P_type (B, S or N) decides both how grid column 3 is edited and
''' how SaveEditData formats the UPDATE. Any filter change calls Load_DataOption, which refills the
''' "Person" table in the shared ds_Table. Button3 stamps one value into every loaded row, and
''' Button1 saves only modified rows inside one transaction, using the column currently selected in
''' MultiColumnCombo1.
''' </summary>
Public Class frmsetSpecial
    ''' <summary>
    ''' Shared store for every table the form uses: TypeClolum, Person, Rdb_IDEmp, CM1 to CM6,
    ''' Position and TAM_SelectGroup. The combos and the grid are bound to tables in this one
    ''' DataSet.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Data access object used by Load_DataSelect to fill the lookup tables.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Data access object used by Load_DataOption to fill the Person table behind the grid.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' SQL fragment for the daily/monthly salary filter. Load_DataOption rebuilds it on every call.
    ''' </summary>
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set to True once SetEmp has bound the employee range combos, so the binding happens only
    ''' once. The load handler resets it to False before the first click.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' True when the last SaveEditData call did not complete.
    ''' </summary>
    Dim ckSaveError As Boolean
    ''' <summary>
    ''' True when CkEditMoney found no edit right, so column 3 must stay read-only.
    ''' </summary>
    Dim ckNoEdit As Boolean
    ''' <summary>
    ''' Set by the caller before the form is shown. Together with LoginTime.TypeProcess, it narrows
    ''' Add_Data to a single column and changes the load layout. The code here tests the values 1,
    ''' 2, 3, 4, 10 and 11.
    ''' </summary>
    Public case_AddData As Integer

    ''' <summary>
    ''' Applies English captions only when Lang is "E"; otherwise the designer captions stay.
    ''' Ck_Label is read with the same form name and indices 1 to 7 in two blocks. Each block
    ''' therefore takes its text from whichever LoadLabel call ran just before it, so the order of
    ''' the two LoadLabel calls must be kept.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")

            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label13.Text = LoginTime.Ck_Label(Me.Name, 6)

            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 7)

            Label3.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)

            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 4)


            Button1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)

            ' These captions are fixed English strings and do not come from the label table.
            CheckBox2.Text = "Month"
            CheckBox1.Text = "Day"
            MultiColumnCombo1.DropDownList.Columns.Item("cmCode").Caption = "Columns Name"

        End If

    End Sub
    ''' <summary>
    ''' Fills the "TypeClolum" table, the list shown in MultiColumnCombo1. Each row has four
    ''' columns: P_Col is the TAP_DataTime column that the grid binds to and that SaveEditData
    ''' updates. P_Name is the caption. P_type is B for a 0/1 checkbox, S for quoted text or N for a
    ''' number passed through Val. Some TypeProcess and case_AddData pairs produce a one-row list
    ''' and leave early; all other runs build the full list.
    ''' </summary>
    Sub Add_Data()
        Dim dr As DataRow
        Dim TbDrop As DataTable
        Dim icount As Integer = 0
        ' The table is created and added to ds_Table on each call, so the load handler calls this
        ' only once.
        TbDrop = New DataTable
        TbDrop.TableName = "TypeClolum"
        TbDrop.Columns.Add(New DataColumn("ID", GetType(Integer)))
        TbDrop.Columns.Add(New DataColumn("P_Name", GetType(String)))
        TbDrop.Columns.Add(New DataColumn("P_Col", GetType(String)))
        TbDrop.Columns.Add(New DataColumn("P_Type", GetType(String)))
        ds_Table.Tables.Add(TbDrop)

        ' The table was just created, so Clear finds nothing here. Any error is ignored.
        Try
            ds_Table.Tables("TypeClolum").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' icount starts at 1. The rows that depend on TypeProcess before Special1 do not advance
        ' it, so those rows and Special1 all get ID 1.
        icount += 1

        ' With TypeProcess 256 and case_AddData 2, the list holds only the ckShift_Melrorel_Active
        ' row. The load handler then picks Rows(0), so this row must be the first one.
        If LoginTime.TypeProcess = 256 Then
            If case_AddData = 2 Then
                dr = ds_Table.Tables("TypeClolum").NewRow
                dr("ID") = icount
                dr("P_Name") = "ได้รับเบี้ยประจำปี (0= ไม่ได้/1 = ได้รับ)"
                dr("P_Col") = "ckShift_Melrorel_Active"
                dr("P_type") = "B"
                ds_Table.Tables("TypeClolum").Rows.Add(dr)
                Exit Sub
            End If
        End If
        ' With TypeProcess 256, ckShift_Melrorel is added first. For case_AddData 1 it is the only
        ' row. For any other case it stays at the top and the full list follows.
        If LoginTime.TypeProcess = 256 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            dr("ID") = icount
            dr("P_Name") = "ได้รับเงินค่าครองชีพ  (0= ไม่ได้/1 = ได้รับ)"
            dr("P_Col") = "ckShift_Melrorel"
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
            If case_AddData = 1 Then
                Exit Sub
            End If

        End If

        ' For this process with case_AddData 3, the list is only Period_Spical as text. The load
        ' handler then shows the position filter for this case.
        If LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            dr("ID") = icount
            dr("P_Name") = "กลุ่มพนักงานเบี้ยขยัน RN/PN/PA"
            dr("P_Col") = "Period_Spical"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
            If case_AddData = 3 Then
                Exit Sub
            End If
        End If
        ' Case 4 selects the "all employees" option and offers only ck3G2S. icount moves to 2
        ' before the ID is set, so this row gets ID 2.
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            If case_AddData = 4 Then
                rdb_All.Checked = True
                dr = ds_Table.Tables("TypeClolum").NewRow
                icount += 1
                dr("ID") = icount
                dr("P_Name") = "Make Time / 1=โอนข้อมูล  0=ไม่โอน"
                dr("P_Col") = "ck3G2S"
                dr("P_type") = "B"
                ds_Table.Tables("TypeClolum").Rows.Add(dr)
                If case_AddData = 4 Then
                    Exit Sub
                End If
            End If
        End If

        ' TypeProcess 341 with case 10 or 11 offers one checkbox column. It also sets the form
        ' caption and locks the combo on that column so the user cannot switch away. Any other
        ' case_AddData under 341 falls through to the full list.
        If LoginTime.TypeProcess = 341 Then
            If case_AddData = 10 Then
                Me.Text = "สวัสดิการจูงใจไม่ลาป่วย ประจำเดือน"
                dr = ds_Table.Tables("TypeClolum").NewRow
                dr("ID") = icount
                dr("P_Name") = "สวัสดิการจูงใจไม่ลาป่วย ประจำเดือน (0= ไม่ได้/1 = ได้รับ)"
                dr("P_Col") = "ckShift_Melrorel"
                dr("P_type") = "B"
                ds_Table.Tables("TypeClolum").Rows.Add(dr)
                MultiColumnCombo1.Value = ds_Table.Tables("TypeClolum").Rows.Item(0).Item("P_Col")
                MultiColumnCombo1.Enabled = False
                Exit Sub
            ElseIf case_AddData = 11 Then
                Me.Text = "สวัสดิการจูงใจไม่ลาป่วย ประจำปี"
                dr = ds_Table.Tables("TypeClolum").NewRow
                dr("ID") = icount
                dr("P_Name") = "สวัสดิการจูงใจไม่ลาป่วย ประจำปี (0= ไม่ได้/1 = ได้รับ)"
                dr("P_Col") = "ckShift_Melrorel_Active"
                dr("P_type") = "B"
                ds_Table.Tables("TypeClolum").Rows.Add(dr)
                MultiColumnCombo1.Value = ds_Table.Tables("TypeClolum").Rows.Item(0).Item("P_Col")
                MultiColumnCombo1.Enabled = False
                Exit Sub
            End If

        End If

        ' Period_Spical is added here as N (numeric). The earlier case 3 branch adds the same
        ' column as S, so saves quote the value there and pass it through Val here.
        If LoginTime.TypeProcess = 132 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            dr("ID") = icount
            dr("P_Name") = "กำหนดเฉพาะโอที บัญชี 2"
            dr("P_Col") = "Period_Spical"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If

        ' The common list starts here. Special1 always gets ID 1 because icount is still 1 at this
        ' point. After that, each row increments icount before taking its ID.
        dr = ds_Table.Tables("TypeClolum").NewRow
        dr("ID") = icount
        dr("P_Name") = LoginTime.Name_Special1
        dr("P_Col") = "Special1"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.Name_Special2
        dr("P_Col") = "Special2"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.Name_Special3
        dr("P_Col") = "Special3"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ระดับการลา ใส่ ตัวเลข 1-6"
        dr("P_Col") = "LeaveLevel"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีข้ามคืนแบบปกติ (เลือก 0/1)"
        dr("P_Col") = "Type_OpenOTNextDayonWeekHoliday"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ค่ากะ(เวร)บาท"
        dr("P_Col") = "B_MoneyShiftFix"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ค่ากะ(เวร)%"
        dr("P_Col") = "B_MoneyShiftpersent"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ใช้การจ่ายเงินโอทีเปรียบเทียบโอทีเหมา/ชั่วโมง  กับฐานเงินเดือน/วัน (ไม่รวมรายเหมาชั่วโมง) (เลือก 0/1)"
        dr("P_Col") = "Ck_OTPerHourCompare"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ใช้การจ่ายเงินโอทีเปรียบเทียบโอทีเหมา/ชั่วโมง  กับฐานเงินเดือน/วัน (ไม่รวมรายเหมาชั่วโมง) บาท"
        dr("P_Col") = "B_OTPerHourCompare"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ฐานชั่วโมงการทำงานต่อวันแต่ละคน"
        dr("P_Col") = "HperUser"
        dr("P_type") = "S"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีเวรพิเศษ(เลือก 0/1)"
        dr("P_Col") = "ck_PerHour"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีเวรปกติทั่วไป บาท"
        dr("P_Col") = "B_PerHourNormal"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีเวรพิเศษ บาท"
        dr("P_Col") = "B_PerHourSpecial"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีเวรพิเศษ ชื่อกะ"
        dr("P_Col") = "Shift_PerHourSpecial"
        dr("P_type") = "S"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่คิดเงินโอทีส่งระบบเงินเดือน (0=ส่ง/1 =ไม่ส่ง)"
        dr("P_Col") = "CkPayOT"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "มีสิทธิ์ได้โอทีคิดเป็นชม (โอที6) (0= ไม่ได้/1 = ได้รับ)"
        dr("P_Col") = "CK_OTPayB"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีคิดเป็นชม (โอที6) ชมละ วันปกติ บาท"
        ' Only the caption changes for TypeProcess 195. The row still edits OT_PayBH as a number.
        If LoginTime.TypeProcess = 195 Then dr("P_Name") = "อัตราฐานการคิด OT/ชม"
        dr("P_Col") = "OT_PayBH"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีทุกตัวเป็น OT6 (0=ไม่ใช่ /1=ใช่)"
        dr("P_Col") = "CK_TotalOT6ALL"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "มีสิทธิ์โอทีเหมาตามกะ(เวร) เครื่องหมาย + (0= ได้/1 = ไม่ได้)"
        dr("P_Col") = "S_OT"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีเหมาตามกะ(เวร) เครื่องหมาย +"
        dr("P_Col") = "S_OTB"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่จ่าย กรณีไม่มีเวลาเข้าออกโอที (ของโอทีเหมาตามกะ) (0= จ่าย/1 = ไม่จ่าย)"
        dr("P_Col") = "ckNOSOTpShift"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ตัดเงินกรณีที่เวลาทำงานโอทีเหมาไม่ครบตามกำหนดเวลา (0= ไม่ตัด/1 = ตัด)"
        dr("P_Col") = "ck_CutBahtOTPerShift"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        ' The captions of the six food-money rows come from LoginTime.NameFood(1) to NameFood(6),
        ' so their text depends on that setting.
        dr("P_Name") = LoginTime.NameFood(1) & TMsg.บาท
        dr("P_Col") = "Money_Food1"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.NameFood(2) & TMsg.บาท
        dr("P_Col") = "Money_Food2"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.NameFood(3) & TMsg.บาท
        dr("P_Col") = "Money_Food3"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.NameFood(4) & " บาท"
        dr("P_Col") = "Money_Food4"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.NameFood(5) & TMsg.บาท
        dr("P_Col") = "Money_Food5"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = LoginTime.NameFood(6) & TMsg.บาท
        dr("P_Col") = "Money_Food6"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ชื่อกะ(เวร)"
        dr("P_Col") = "ShiftperDayRalmerex"
        dr("P_type") = "S"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)


        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "  ไม่มีสิทธิ์ได้รับเงินพิเศษ (0= ได้/1 = ไม่ได้)"
        ' For TypeProcess 186 only the caption changes; the column is still Ck_DiligentChi.
        If LoginTime.TypeProcess = 186 Then dr("P_Name") = "ไม่มีสิทธิ์ได้รับค่าอายุงาน (0= ได้/1 = ไม่ได้)"
        dr("P_Col") = "Ck_DiligentChi"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = " วันเสาร์ที่มีการรูดบัตรทำให้คำนวน ชั่วโมงการทำงาน (0= ไม่คำนวน/1 = คำนวน)"
        dr("P_Col") = "CK_RAM_Saturday"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = " ชั่วโมงวันเสาร์ที่บังคับ / เดือน "
        dr("P_Col") = "CK_RAM_Saturday_HperMonth"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)


        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "เช็คเวลาเข้า (0= ไม่เช็ค  /1 = เช็ค)"
        dr("P_Col") = "CkTimeIn"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "เช็คเวลาออก  (0= ไม่เช็ค  /1 = เช็ค)"
        dr("P_Col") = "CkTimeOut"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "เช็คเวลาสาย (0= ไม่เช็ค  /1 = เช็ค)"
        dr("P_Col") = "CkLate"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "เช็คเวลออกก่อน(0= ไม่เช็ค  /1 = เช็ค)"
        dr("P_Col") = "CkBeforce"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ได้รับค่าอาหาร(0= ไม่ได้  /1 =ได้)"
        dr("P_Col") = "CkPayFood"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ได้รับค่ากะ(0= ไม่ได้  /1 =ได้)"
        dr("P_Col") = "CkPayShift"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่คิดเงินออกก่อน(0= คิด  /1 =ไม่คิด)"
        dr("P_Col") = "CkPayBeforce"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่คิดเงินสาย(0= คิด  /1 =ไม่คิด)"
        dr("P_Col") = "CkPayLate"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        ' This is one of the few captions in the list that follows the interface language.
        If Lang = "E" Then
            dr("P_Name") = "Late(deduct/min)"
        Else
            dr("P_Name") = "หักเงินสาย บาท/นาที"
        End If

        dr("P_Col") = "DecLateB"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        If Lang = "E" Then
            dr("P_Name") = "Beforce(deduct/min)"
        Else
            dr("P_Name") = "หักเงินออกก่อน บาท/นาที"
        End If

        dr("P_Col") = "DecBeforceB"
        dr("P_type") = "N"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่ปัดเศษออกก่อน(0= ปัด  /1 =ไม่ปัด)"
        dr("P_Col") = "ck_NocutEarlyTime"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่ปัดเศษสาย(0= ปัด  /1 =ไม่ปัด)"
        dr("P_Col") = "ck_NocutLateTime"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "เลือกอัตโนมัติ/สัปดาห์ (0= อัตโนมัติ  /1 = สัปดาห์)"
        dr("P_Col") = "Ck123_ShiftAuto"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        ' Adds Shift_D1 to Shift_D7 as text columns. When no TypeProcess-specific rows were added
        ' after Special1, these rows get IDs 46 to 52, and the Shift_HD rows below get 53 to 59.
        For i = 1 To 7
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "กะงานช่องที่ " & i
            dr("P_Col") = "Shift_D" & i
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        Next
        ' Adds Shift_HD1 to Shift_HD7 as 0/1 checkbox columns, one for each Shift_D column above.
        For i = 1 To 7
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "วันหยุดช่องที่ " & i & " (0= ไม่เช็ค  /1 = เช็ค) "
            dr("P_Col") = "Shift_HD" & i
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        Next

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "จ่ายกรณีเป็นเวรเหมา(+) (0= ไม่จ่าย  /1 = จ่าย)"
        dr("P_Col") = "Ckpay_HireShift"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)
        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีไม่ตัดสาย/1-49  (0= ตัด /1 = ไม่ตัด)"
        ' For TypeProcess 125 only the caption is replaced; the column is still CutOTAgility.
        If LoginTime.TypeProcess = 125 Then dr("P_Name") = "ได้รับเงินพิเศษ ทำโอที5-6วัน/สัปดาห์"
        dr("P_Col") = "CutOTAgility"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีสะสม  รูปแบบข้อมูล  xx:xx "
        dr("P_Col") = "OTSum_Year"
        dr("P_type") = "S"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)
        ' For TypeProcess 141 only, two numeric counter columns are added.
        If LoginTime.TypeProcess = 141 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "จำนวนครั้งสายเริ่มต้น"
            dr("P_Col") = "Day_OT_VelnoRio"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "จำนวนครั้งลืมบันทึกสะสม"
            dr("P_Col") = "Night_OT_VelnoRio"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        ' ck3G2S can be added by several conditions, here and in the TypeProcess blocks below,
        ' each with its own caption. If more than one condition holds, the list has several rows
        ' that point at the same column.
        If LoginTime.Type_CalToPayrollHour = 1 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "นับฐานชม(รายวัน) 0= กรณีไม่ได้เลือกจะเป็น เป็นวัน ส่งระบบเงินเดือน / 1= กรณีเลือกจะเป็นฐาน ชม ส่งระบบเงินเดือน "
            dr("P_Col") = "ck3G2S"
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        If LoginTime.TypeProcess = EmName_VB.P137_Wing Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "โอที1=2  0= กรณีไม่ได้เลือกจะเป็น เป็นโอทีปกติ / 1= จะกำหนด โอที 1=2 "
            dr("P_Col") = "ck3G2S"
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        If LoginTime.TypeProcess = 213 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "ได้รับเงินวันอาทิตย์   0=ไม่ได้ / 1=ได้รับเงิน"
            dr("P_Col") = "ck3G2S"
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        ' These two rows are text (S) even though their captions describe money per hour. The
        ' saved value is therefore quoted and not passed through Val.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "ตั้งค่าเงินต่อ บาท/ชม  part Time ช่วงเวลา 06:00-23:00"
            dr("P_Col") = "OT_per_Month"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "ตั้งค่าเงินต่อ บาท/ชม  part Time ช่วงเวลา 23:00-06:00"
            dr("P_Col") = "HourOT_PerMonth"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        ' RatOT6_SP1 to SP3 and S_OTBPlus are added as S here. The Type_CaseProgram block below
        ' adds the same columns as N. Whichever row the user picks decides how the value is saved.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "เงินเหมา ต่อชั่วโมงการทำงานวันปกติ"
            dr("P_Col") = "RatOT6_SP1"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "เงินเหมา ต่อชั่วโมงการทำงานวันหยุด"
            dr("P_Col") = "RatOT6_SP2"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "เงินเหมา ต่อชั่วโมงการทำงานวันหยุดประจำปี"
            dr("P_Col") = "RatOT6_SP3"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "กำหนดอัตรา โอที/ ชม (กรณีหลังเลิกงาน เฉพาะวันปกติ)"
            dr("P_Col") = "S_OTBPlus"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

        End If

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "กำหนด กะงานแสดงบน web(หน้าจอการตั้งตารางการทำงาน)ตัวอย่าง 01,A1,22,... "
        dr("P_Col") = "Shift_ShowWeb"
        dr("P_type") = "S"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)
        ' The security-staff flag is offered only for TypeProcess 190.
        If LoginTime.TypeProcess = 190 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "กำหนด 1=เป็นพนักงาน รปภ (ไม่คำนวน Time ส่งระบบเงินเดือน)"
            dr("P_Col") = "ck_Security"
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "โอทีอัตโนมัติวันหยุด  0= ไม่อัตโนมัติ / 1=อัตโนมัติ วันหยุด "
        dr("P_Col") = "ck_OTAutoHDbyEmp"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "วันทำงานOT=0   0=ไม่เลือก / 1=เลือก"
        dr("P_Col") = "CkNoProcessDayToPayroll"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        dr = ds_Table.Tables("TypeClolum").NewRow
        icount += 1
        dr("ID") = icount
        dr("P_Name") = "ไม่ปัดเศษโอที   0=ปัด / 1=ไม่ปัด"
        dr("P_Col") = "CK_CUTOT"
        dr("P_type") = "B"
        ds_Table.Tables("TypeClolum").Rows.Add(dr)

        If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "S_Money (ค่าพาหนะ)"
            dr("P_Col") = "S_Money"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "ใช้ TimeSheet 0=ไม่ใช้ / 1=ใช้"
            dr("P_Col") = "ck3G2S"
            dr("P_type") = "B"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If

        ' When Type_CaseProgram is 1, four pairs are added. Each pair is a shift-code text column
        ' followed by its money column as a number.
        If LoginTime.Type_CaseProgram = 1 Then
            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "1.โอที กะงานพิเศษ  xx,xx ... (กะงาน)"
            dr("P_Col") = "ShiftRatOT6_SP1"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "1.โอที กะงานพิเศษ  xx,xx ... (เงิน)"
            dr("P_Col") = "RatOT6_SP1"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "2.โอที กะงานพิเศษ  xx,xx ... (กะงาน)"
            dr("P_Col") = "ShiftRatOT6_SP2"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "2.โอที กะงานพิเศษ  xx,xx ... (เงิน)"
            dr("P_Col") = "RatOT6_SP2"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "3.โอที กะงานพิเศษ  xx,xx ... (กะงาน)"
            dr("P_Col") = "ShiftRatOT6_SP3"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "3.โอที กะงานพิเศษ  xx,xx ... (เงิน)"
            dr("P_Col") = "RatOT6_SP3"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "4.โอทีเหมาตามกะ(เวร) เครื่องหมาย + (กะงาน)"
            dr("P_Col") = "Shift_OTBPlus"
            dr("P_type") = "S"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)

            dr = ds_Table.Tables("TypeClolum").NewRow
            icount += 1
            dr("ID") = icount
            dr("P_Name") = "4.โอทีเหมาตามกะ(เวร) เครื่องหมาย + (เงิน)"
            dr("P_Col") = "S_OTBPlus"
            dr("P_type") = "N"
            ds_Table.Tables("TypeClolum").Rows.Add(dr)
        End If

        ' Only TypeProcess 295 adds the two monthly columns Shift_SP1 and Shift_SP2; every other
        ' value adds nothing here.
        Select Case LoginTime.TypeProcess
            Case 295
                dr = ds_Table.Tables("TypeClolum").NewRow
                icount += 1
                dr("ID") = icount
                dr("P_Name") = "ค่ากะ/เดือน"
                dr("P_Col") = "Shift_SP1"
                dr("P_type") = "N"
                ds_Table.Tables("TypeClolum").Rows.Add(dr)
                dr = ds_Table.Tables("TypeClolum").NewRow
                icount += 1
                dr("ID") = icount
                dr("P_Name") = "ค่าอาหาร/เดือน"
                dr("P_Col") = "Shift_SP2"
                dr("P_type") = "N"
                ds_Table.Tables("TypeClolum").Rows.Add(dr)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The order of steps matters. Load_DataSelect must fill Position before the case 3 branch
    ''' binds mccposition to it. Add_Data must build TypeClolum before MultiColumnCombo1 is bound to
    ''' it. Column 3 must be configured before the rights check, which may lock it.
    ''' </summary>
    Private Sub frmSetGroupDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Load_DataSelect()
        setOptinClick()
        ckcomboEmp = False
        Add_Data()
        MultiColumnCombo1.SetDataBinding(ds_Table, "TypeClolum")
        ' Until the user picks a column, grid column 3 shows Special1 with the caption from
        ' LoginTime.Name_Special1.
        gexPerson.Tables(0).Columns(3).Caption = LoginTime.Name_Special1
        gexPerson.Tables(0).Columns(3).DataMember = "Special1"
        ' For the single-row case 1 list, the combo is hidden and its only row is selected. The
        ' CloseUp handler is then called directly so column 3 becomes the ckShift_Melrorel
        ' checkbox. Passing Nothing is fine because that handler never reads its arguments.
        If LoginTime.TypeProcess = 256 And case_AddData = 1 Then
            MultiColumnCombo1.Visible = False
            MultiColumnCombo1.Value = ds_Table.Tables("TypeClolum").Rows.Item(0).Item("P_Col")
            MultiColumnCombo1_CloseUp(Nothing, Nothing)
            Label3.Text = "ได้รับเงินค่าครองชีพ  (0= ไม่ได้/1 = ได้รับ)"
        End If
        ' Same pattern as case 1 but for the single ckShift_Melrorel_Active row of case 2.
        If LoginTime.TypeProcess = 256 And case_AddData = 2 Then
            MultiColumnCombo1.Visible = False
            MultiColumnCombo1.Value = ds_Table.Tables("TypeClolum").Rows.Item(0).Item("P_Col")
            MultiColumnCombo1_CloseUp(Nothing, Nothing)
            Label3.Text = "ได้รับเบี้ยประจำปี (0= ไม่ได้/1 = ได้รับ)"
        End If
        ' Case 3 limits txtB to 3 characters for the value that Button3 writes. It also shows the
        ' position combo, which Load_DataOption adds to the query only in this case.
        If LoginTime.TypeProcess = EmName_VB.P231_ForEdit And case_AddData = 3 Then
            MultiColumnCombo1.Visible = False
            MultiColumnCombo1.Value = ds_Table.Tables("TypeClolum").Rows.Item(0).Item("P_Col")
            MultiColumnCombo1_CloseUp(Nothing, Nothing)
            Label3.Text = "กลุ่มพนักงานเบี้ยขยัน RN/PN/PA"

            txtB.MaxLength = 3
            mccposition.SetDataBinding(ds_Table, "Position")
            mccposition.Visible = True
            Label4.Visible = True

        End If

        ' Add_Data has already selected and locked the combo for 341. Here column 3 is set up
        ' directly as a checkbox instead of calling the CloseUp handler.
        If LoginTime.TypeProcess = 341 Then
            If case_AddData = 10 Then
                gexPerson.Tables(0).Columns(3).Caption = "สวัสดิการจูงใจไม่ลาป่วย ประจำเดือน(0= ไม่ได้/1 = ได้รับ)"
                gexPerson.Tables(0).Columns(3).DataMember = "ckShift_Melrorel"
                gexPerson.Tables(0).Columns(3).ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
                gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.CheckBox
            End If
            If case_AddData = 11 Then
                gexPerson.Tables(0).Columns(3).Caption = "สวัสดิการจูงใจไม่ลาป่วย ประจำปี (0= ไม่ได้/1 = ได้รับ)"
                gexPerson.Tables(0).Columns(3).DataMember = "ckShift_Melrorel_Active"
                gexPerson.Tables(0).Columns(3).ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
                gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.CheckBox
            End If

        End If
        ' The rights check runs after column 3 is set, so NoEdit applies to that column.
        If LoginTime.Type_OpenMenu = 1 Then
            CkEditMoney()
        End If

    End Sub

    ''' <summary>
    ''' Looks up ADM_CkProgram for program code ZESA and the current user. With no matching row,
    ''' bulk fill is disabled, column 3 becomes read-only, and ckNoEdit is set so later column
    ''' changes keep it read-only. With one or more rows, nothing changes.
    ''' </summary>
    Sub CkEditMoney()
        Dim da As New Mydata(adoConn, "", "")
        Dim dsMenu As New DataSet
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='" & "ZESA'  and  UserID = " & LoginTime.L_IDUser
        da.GetDataset(dsMenu, sqlStr, "ADM_CkProgram", False)
        If dsMenu.Tables("ADM_CkProgram").Rows.Count > 0 Then
        Else
            Button3.Enabled = False
            ckNoEdit = True
            gexPerson.RootTable.Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Attaches the filter handlers at run time. The load handler calls this once; a second call
    ''' would attach each handler again, so every event would then reload the data twice.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Closing a start or end combo checks the option that belongs to it, so the range just picked
    ''' becomes the active filter before the reload. The combo is matched by its Name string, so
    ''' renaming a control breaks this.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds the WHERE fragments from the filter controls and reloads the Person table behind the
    ''' grid. If no option is checked, sqlWhAll stays Nothing, which VB joins as an empty string, so
    ''' all employees allowed by LoginTime.L_Wh are loaded.
    ''' </summary>
    Sub Load_DataOption()
        Dim sqlWhAll As String
        Dim sqlWhTime As String
        Dim sqlWhPosition As String

        If rdb_All.Checked = True Then
            sqlWhAll = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With the group option checked but no group chosen, nothing is reloaded and the grid
            ' keeps its old rows.
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            ' Groups 1 to 6 map to PNT_Person.Cmb1ID to Cmb6ID. For example, group 3 with a range
            ' of 10 to 25 gives " and (PNT_Person.Cmb3ID between 10 and 25) ". An empty range
            ' combo reads as 0 through Val.
            If mcc_SelectGroup.Value > 0 And mcc_SelectGroup.Value < 7 Then
                sqlWhAll = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
            ' Group 7 is the position row that Load_DataSelect appends to TAM_SelectGroup, so it
            ' filters on PositionID instead.
            If mcc_SelectGroup.Value = 7 Then
                sqlWhAll = " and (PNT_Person.PositionID  between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If

        End If
        If rdb_IDEmp.Checked = True Then
            ' Employee codes are compared as text between the two typed codes. Single quotes are
            ' doubled to keep the literal intact.
            sqlWhAll = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        ' Clears the old Person rows before the refill. On the first load the table does not exist
        ' yet, and the resulting error is ignored.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            Reset()
        Catch ex As Exception

        End Try

        CkAED = ""
        ' When both boxes have the same state, whether both checked or both unchecked, no
        ' salary-type filter is added. Only Day checked gives 'D'; only Month checked gives 'M'.
        If CheckBox1.Checked = CheckBox2.Checked Then

        Else
            If CheckBox1.Checked = True Then
                CkAED = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                CkAED = "  and PNT_Person.TypeProcessSalary='M'  "
            End If

        End If

        ' The position filter applies only for the case 3 layout; otherwise sqlWhPosition stays
        ' Nothing and adds nothing to the query.
        If LoginTime.TypeProcess = EmName_VB.P231_ForEdit And case_AddData = 3 Then
            If Not mccposition.Text.Trim = "" Then
                sqlWhPosition = " and (PNT_Person.PositionID  = " & Val(mccposition.Value & "") & ") "
            Else
                sqlWhPosition = ""
            End If
        End If

        ' Joins every TAP_DataTime column onto the person columns. Each P_Col offered by Add_Data
        ' must exist in TAP_DataTime, both for grid column 3 to bind and for the UPDATE in
        ' SaveEditData to work.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.* " & LoginTime.sqlForm & _
        "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & LoginTime.L_Wh & "  " & sqlWhAll & CkAED & sqlWhPosition & _
        "    Order by PNT_Person.PersonCode"

        da_.GetDataset(ds_Table, sqlStr, "Person", False)

        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub
    ''' <summary>
    ''' Binds both employee range combos to Rdb_IDEmp on the first click only. DoEvents lets pending
    ''' window messages run before the binding.
    ''' </summary>
    Sub SetEmp()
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
    ''' Loads the lookup lists once at form load. It fills Rdb_IDEmp (PersonID and PersonCode), the
    ''' distinct CM1 to CM6 lists and Position, each filtered by LoginTime.L_Wh, and then builds the
    ''' group list. Each Clear is wrapped in Try because the tables do not exist yet on the first
    ''' run.
    ''' </summary>
    Sub Load_DataSelect()
        Dim dr As DataRow
        Try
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
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The range combos start on CM1. mcc_SelectGroup_CloseUp rebinds them when a different
        ' group is chosen.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        Try
            ds_Table.Tables("Position").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ' Adds the position entry with ID 7 after the groups loaded by TAM_SelectGroup.
        ' Load_DataOption and mcc_SelectGroup_CloseUp both rely on this ID.
        dr = ds_Table.Tables("TAM_SelectGroup").NewRow
        dr("ID") = 7
        dr("P_Name") = "ตำแหน่ง"
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(dr)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes any edit still open in the grid into the Person table first, so SaveEditData sees
        ' that row as modified.
        gexPerson.UpdateData()
        SaveEditData()
        If Not ckSaveError Then
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Writes back only the Person rows whose state is ModifiedCurrent, meaning rows changed in the
    ''' grid or by Button3 since the last load. Each row becomes one UPDATE of the selected column
    ''' in TAP_DataTime, and all of them run in one transaction that is committed after the loop.
    ''' Any exception skips the commit, sets ckSaveError so Button1 shows no success message, and
    ''' shows an error box.
    ''' </summary>
    Sub SaveEditData()
        ckSaveError = False
        Try
            Dim dv As New DataView
            dv = New DataView(ds_Table.Tables("Person"))
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            For i = 0 To dv.Count - 1
                ' GetValue(3) reads P_type from the selected list row. For B, True writes 1, False
                ' writes 0, and any other value also writes 0.
                If MultiColumnCombo1.DropDownList.GetValue(3) = "B" Then
                    If dv(i).Item(MultiColumnCombo1.Value) = True Then
                        cmdsqlStr = "Update TAP_DataTime set " & MultiColumnCombo1.Value & "= 1 Where PersonID=" & dv(i)("Personid")
                    ElseIf dv(i).Item(MultiColumnCombo1.Value) = False Then
                        cmdsqlStr = "Update TAP_DataTime set " & MultiColumnCombo1.Value & "=0 Where PersonID=" & dv(i)("Personid")
                    Else
                        cmdsqlStr = "Update TAP_DataTime set " & MultiColumnCombo1.Value & "=0 Where PersonID=" & dv(i)("Personid")
                    End If
                End If

                ' Text values are quoted with single quotes doubled; a null cell becomes an empty
                ' string.
                If MultiColumnCombo1.DropDownList.GetValue(3) = "S" Then
                    cmdsqlStr = "Update TAP_DataTime set " & MultiColumnCombo1.Value & "='" & Replace(dv(i).Item(MultiColumnCombo1.Value) & "", "'", "''") & "'  Where PersonID=" & dv(i)("Personid")
                End If
                If MultiColumnCombo1.DropDownList.GetValue(3) = "N" Then
                    ' Numbers pass through Val, so "12.5abc" saves 12.5, and empty or non-numeric
                    ' text saves 0.
                    cmdsqlStr = "Update TAP_DataTime set " & MultiColumnCombo1.Value & "=" & Val(dv(i).Item(MultiColumnCombo1.Value) & "") & "  Where PersonID=" & dv(i)("Personid")
                End If

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

            Next
            cExecute.Commit()

        Catch ex As Exception
            ckSaveError = True
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the txtB value into the selected column of every loaded Person row, in memory only.
    ''' Button1 must then be pressed to save. It does nothing when no column is picked, when the
    ''' user answers No, or before any Person data has been loaded.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim iRow As DataRow
        If MultiColumnCombo1.Text.Trim = "" Then
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องตั้งค่าใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        For Each iRow In ds_Table.Tables("Person").Rows
            If MultiColumnCombo1.DropDownList.GetValue(3) = "S" Then
                iRow.Item(MultiColumnCombo1.Value) = txtB.Text & ""
            End If
            ' For N and B the text goes through Val. So "1" on a B column ticks the checkbox, and
            ' "abc" stores 0.
            If MultiColumnCombo1.DropDownList.GetValue(3) = "N" Then
                iRow.Item(MultiColumnCombo1.Value) = Val(txtB.Text & "")
            End If
            If MultiColumnCombo1.DropDownList.GetValue(3) = "B" Then
                iRow.Item(MultiColumnCombo1.Value) = Val(txtB.Text & "")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Checks the group option even when no group is chosen, then rebinds both range combos to the
    ''' list for that group. For example, group 4 binds them to CM4, and group 7 binds them to
    ''' Position. The old range text is cleared first so values from the previous group are not
    ''' reused. The grid is not reloaded until a range combo is closed.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 And mcc_SelectGroup.Value < 7 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

        If mcc_SelectGroup.Value = 7 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "Position")
            mccE_Cm1.SetDataBinding(ds_Table, "Position")
        End If

    End Sub
    ''' <summary>
    ''' Points grid column 3 at the chosen P_Col and uses its P_Name as the caption. B columns
    ''' become checkboxes and all others become text boxes. ckNoEdit is applied last because setting
    ''' the edit type above would otherwise undo the read-only state. Any error while reconfiguring
    ''' is ignored.
    ''' </summary>
    Private Sub MultiColumnCombo1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiColumnCombo1.CloseUp

        Try
            gexPerson.Tables(0).Columns(3).Caption = MultiColumnCombo1.Text
            gexPerson.Tables(0).Columns(3).DataMember = MultiColumnCombo1.Value
            If MultiColumnCombo1.DropDownList.GetValue(3) = "B" Then
                gexPerson.Tables(0).Columns(3).ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
                gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.CheckBox
            Else
                gexPerson.Tables(0).Columns(3).ColumnType = Janus.Windows.GridEX.ColumnType.Text
                gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.TextBox
            End If
            If ckNoEdit Then
                gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Load_DataOption()
    End Sub

    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        Load_DataOption()
    End Sub

    Private Sub mccposition_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccposition.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Gives the export dialog a copy of the Person table together with the live grid. If Person
    ''' has not been loaded yet, the resulting error is ignored and no dialog opens.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim frmText As New frmExportProcess
        Try
            frmText.ds_.Tables.Add(ds_Table.Tables("Person").Copy())
            frmText.gdxExport = gexPerson
            frmText.Old_DaTA_ = "Export Excel"
            frmText.New_DaTA_ = Me.Name
            frmText.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MultiColumnCombo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiColumnCombo1.Click

    End Sub

    Private Sub rdb_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged

    End Sub
End Class
