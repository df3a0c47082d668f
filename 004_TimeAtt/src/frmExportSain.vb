' Builds a per-employee leave summary grid and passes it to an export dialog. On load the form
' reads the company's leave-counting start dates and fills the filter combos. When case_ is 0 it
' also hides the controls that only the second report uses. Button1 drives the work: Load_person
' queries the matching employees into Load_ConfigLeave. LoadExcel1 (annual entitlement, used and
' remaining) or LoadExcel2 (per-type leave, lateness, early leave and warning counts) then fills
' the Leave table in ds_ row by row and binds it to gexPerson. Leave amounts are summed in minutes
' and shown in days by dividing by HP, the person's working minutes per day, and Button4 copies
' the result into frmExportProcess.
Imports Microsoft.Office.Interop
Imports Janus.Windows.CalendarCombo
Public Class frmExportSain
    ''' <summary>
    ''' Holds the filter sources (Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup) and the employee rows that
    ''' Load_person writes into Load_ConfigLeave.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim ds_L As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set once the employee-code combos are bound, so SetEmp binds them only on the first click.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim CKSumOT_LeaveOT As Boolean
    ''' <summary>
    ''' Holds the company setup row as Navigation, then is reused for every person to hold that
    ''' person's sums in Leave_Process.
    ''' </summary>
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    Public dr1 As System.Data.DataRow
    Dim drI(21) As Integer
    Dim drD(21) As Integer
    ''' <summary>
    ''' Working minutes in one day, 480 by default. LoadExcel1 and LoadExcel2 set it again for each
    ''' person before any division, so a person's leave minutes become days at that person's rate.
    ''' </summary>
    Public HP As Integer = 60 * 8
    ''' <summary>
    ''' End of the counting period. Button1_Click copies it from ccbLeave_DateE before Load_person
    ''' uses it in the WorkLife column.
    ''' </summary>
    Public DateE As Date
    ''' <summary>
    ''' Kept as a field, so the employee filter clause survives between runs; Load_person sets it
    ''' from the checked radio button.
    ''' </summary>
    Dim Wh As String
    ''' <summary>
    ''' Row being filled for the current person inside the LoadExcel1 and LoadExcel2 loops.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Holds the employee type list bound to gexEmptype and the Leave result table that is bound to
    ''' gexPerson and exported.
    ''' </summary>
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Entitlement year text from company setup; GetDT0 uses it only for column captions.
    ''' </summary>
    Dim Year_SumHistory As String = ""
    Dim SumLeave1_Tmp As Date
    Dim SumleaveOther_Tpm As Date
    Dim DateLeave1_M As Date
    Dim DateLeaveOther_M As Date
    Dim DV As DataView
    ''' <summary>
    ''' Selects the report: 0 runs LoadExcel1 and hides the second report's controls, and any other
    ''' value runs LoadExcel2. Load reads it, so it has to be set before the form is shown.
    ''' </summary>
    Public case_ As Integer
    Private Sub frmOTTranfer_New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        Try
            ' ds_ is still empty here, so Clear normally finds no table and the Try swallows the
            ' error.
            ds_.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        ' Expects one setup row per company. Without it, both start dates fall back to today.
        sqlStr = "SELECT       DateLeave1_M, DateLeaveOther_M, SumLeave1,SumleaveOther ,Year_SumHistory,CKSumOT_LeaveOT  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "

        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Navigation", False)
        CKSumOT_LeaveOT = False
        If ds_DataLoad.Tables("Navigation").Rows.Count > 0 Then
            Year_SumHistory = ds_DataLoad.Tables("Navigation").Rows(0)("Year_SumHistory") & ""
            ' SumLeave1 is where type-1 leave starts counting. SumleaveOther is the start for the
            ' other leave types and for warning counts.
            SumLeave1.Value = CDate(ds_DataLoad.Tables("Navigation").Rows(0)("SumLeave1"))
            SumleaveOther.Value = CDate(ds_DataLoad.Tables("Navigation").Rows(0)("SumleaveOther"))
            ' Stays False when the column is null or cannot be converted.
            Try
                CKSumOT_LeaveOT = CBool(ds_DataLoad.Tables("Navigation").Rows(0)("CKSumOT_LeaveOT"))
            Catch ex As Exception
            End Try
        Else
            SumLeave1.Value = Now.Date
            SumleaveOther.Value = Now.Date
        End If
        ccbLeave_DateE.Value = Now
        ' Fills the filter combos. The employee-code combos stay unbound until SetEmp runs.
        Load_DataSelect()
        setOptinClick()
        ' Ticking rows in gexEmptype sets their CK column, which empType reads to build the type
        ' filter.
        LoadTableMaster.PNM_EmpType(ds_, da_Table)
        gexEmptype.SetDataBinding(ds_, "PNM_EmpType")

        ' SumleaveOther and Button2 serve only LoadExcel2, so report 0 hides them.
        If case_ = 0 Then

            SumleaveOther.Visible = False
            Label6.Visible = False
            Button2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns an AND clause that ORs the checked types. For example, types 2 and 5 checked give "
    ''' and ( PNT_Person.EmpTypeID= 2 or PNT_Person.EmpTypeID= 5) ". With nothing checked it returns
    ''' an empty string, so no type filter applies.
    ''' </summary>
    Function empType() As String
        Dim str As String = ""
        For Each dr As DataRow In ds_.Tables("PNM_EmpType").Rows
            If dr("CK") = True Then
                If str = "" Then
                    str = " PNT_Person.EmpTypeID= " & dr("EmpTypeID")
                Else
                    str = str & " or PNT_Person.EmpTypeID= " & dr("EmpTypeID")
                End If
            End If
        Next
        If str <> "" Then
            str = " and ( " & str & ") "
        End If
        Return (str)
    End Function

    ''' <summary>
    ''' Fills Load_ConfigLeave with one row per matching employee, joined to TAP_DataTime and the
    ''' shift template and ordered by code. The WHERE is LoginTime.L_Wh followed by Wh, Wh2 and
    ''' empType(), so each of those parts must begin with " and ".
    ''' </summary>
    Sub Load_person()
        Try
            ds_Table.Tables("Load_ConfigLeave").Clear()
        Catch ex As Exception
        End Try
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If (mcc_SelectGroup.Text) = "" Then
                ' With the group option chosen but no group picked, it leaves an empty
                ' Load_ConfigLeave, adding the table if absent. LoadExcel1 or LoadExcel2 then
                ' loops over zero rows instead of failing on a missing table.
                If ds_Table.Tables("Load_ConfigLeave") Is Nothing Then ds_Table.Tables.Add("Load_ConfigLeave")
                Exit Sub
            End If
            ' Group value N filters column CmbNID. For example, value 2 with a range of 10 to 20
            ' gives "PNT_Person.Cmb2ID between 10 and 20"; an empty range combo becomes 0 through
            ' Val.
            If mcc_SelectGroup.Value > 0 Then
                Wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Doubling apostrophes keeps a code that contains one inside the SQL string literal.
            ' The range compares codes as text.
            Wh = " and (PNT_Person.PersonCode between '" & Trim((mccS_Emp.Text) & "").Replace("'", "''") & "' and '" & Trim((mccE_Emp.Text) & "").Replace("'", "''") & "') "
        End If

        Try
            ds_Table.Tables("Load_ConfigLeave").Clear()
        Catch ex As Exception
        End Try
        Dim Wh2 As String = ""
        ' The salary-type filter applies only when exactly one box is ticked; both or neither mean
        ' both D and M are included.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                Wh2 = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                Wh2 = "  and PNT_Person.TypeProcessSalary='M'  "
            End If


        End If
        ' The columns read later but not named here, such as HperUser, LeaveLevel and the Move_
        ' and New_Annal parts, have to arrive through TAP_DataTime.* or LoginTime.sqlForm.
        ' dbo.date1 receives the start date and DateE to give WorkLife.
        sqlStr = "SELECT   TAM_Shifttemplate.Shifttemplate_Name,    PNM_Position.PositionNameT,PNM_EmpType.EmpTypeNameT,  PNM_Level.LevelT , PNT_Person.TypeProcessSalary, PNT_Person.StartDate,PNT_Person.PassDate , dbo.date1(PNT_Person.StartDate, '" & ConvertDate(DateE) & "') AS WorkLife , TAP_DataTime.* , PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " & LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   INNER JOIN  PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID   INNER JOIN TAM_Shifttemplate ON  TAP_DataTime.ID_Shifttemplate =  TAM_Shifttemplate.ID_Shifttemplate  "
        sqlStr = sqlStr & LoginTime.L_Wh & Wh & Wh2 & empType() & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Load_ConfigLeave", False)
    End Sub

    ''' <summary>
    ''' Binds both code combos to Rdb_IDEmp on first use only. DoEvents lets pending UI messages run
    ''' before the binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If

    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Picking from a range combo ticks its radio button, so Load_person applies that range without
    ''' an extra click. The handler is wired in setOptinClick.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Dim Name As String = mcc.Name

        Select Case Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
                Exit Sub
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
                Exit Sub
        End Select
    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Value N rebinds both range combos to the CMN table loaded by Load_DataSelect. Their text is
    ''' cleared first so a code from the previous level is not used against the new CmbNID column.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp

        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & (mcc_SelectGroup.Value))
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & (mcc_SelectGroup.Value))
        End If

    End Sub
    ''' <summary>
    ''' Each table is cleared before it is refilled, so a reload replaces rows instead of appending
    ''' them. On the first run the tables do not exist, Clear throws, and the Try ignores it. The
    ''' range combos start on CM1 until a group is chosen.
    ''' </summary>
    Sub Load_DataSelect()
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

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Wires handlers at run time. It is called once from Load; each further call would add another
    ''' subscription.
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
    ''' Gives the export dialog a copy of the Leave table plus the grid, and for report 0 also the
    ''' heading file name. Before Button1 has run there is no Leave table, Copy throws, and the Try
    ''' swallows it, so no dialog opens.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim frm As New frmExportProcess()
            frm.ds_.Tables.Add(ds_.Tables("Leave").Copy)
            If case_ = 0 Then
                frm.StrToHeadFile = "พักร้อน"

            Else
            End If
            frm.gdxExport = gexPerson
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' DateE must be set before Load_person, because the query's WorkLife column uses it. The
        ' chosen report then reads Load_ConfigLeave.
        DateE = ccbLeave_DateE.Value
        Load_person()

        If case_ = 0 Then
            LoadExcel1()
        Else
            LoadExcel2()
        End If
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tag 13 acts, by closing the form; every other tag returns without doing anything.
        Select Case e.Button.Tag
            Case 1
                Exit Sub
            Case 2

                Exit Sub
            Case 3
                Exit Sub
            Case 4
                Exit Sub
            Case 5
                Exit Sub

            Case 6
                Exit Sub
            Case 7
                Exit Sub
            Case 8

                Exit Sub
            Case 9
                Exit Sub
            Case 10

                Exit Sub
            Case 11

                Exit Sub
            Case 12
                Exit Sub
            Case 13
                Me.Close()
                Exit Sub

        End Select
    End Sub
    ''' <summary>
    ''' Scratch day, hour and minute parts that LoadExcel1 reuses for each of its three sums.
    ''' </summary>
    Dim annal_D As Integer
    Dim annal_H As Integer
    Dim annal_M As Integer
    Dim annal_Remain As String
    ''' <summary>
    ''' Creates the report-0 Leave table and its grid columns, with P_ID auto-numbered from 1.
    ''' Tables.Add throws for a second table named Leave, so later calls stop before touching the
    ''' grid, the caller's Try ignores it, and the table is built once per form.
    ''' </summary>
    Sub GetDT0()
        Dim myTable As New DataTable
        myTable.TableName = "Leave"
        myTable.Columns.Add(New DataColumn("P_ID", GetType(Long)))
        myTable.Columns(0).AutoIncrement = True
        myTable.Columns(0).AutoIncrementStep = 1
        myTable.Columns(0).AutoIncrementSeed = 1
        myTable.Columns.Add(New DataColumn("PersonID", GetType(Double)))
        myTable.Columns.Add(New DataColumn("PersonCode", GetType(String)))
        myTable.Columns.Add(New DataColumn("Name", GetType(String)))
        myTable.Columns.Add(New DataColumn("StartDate", GetType(Date)))
        myTable.Columns.Add(New DataColumn("PositionNameT", GetType(String)))
        myTable.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
        myTable.Columns.Add(New DataColumn("LeaveLevel", GetType(String)))
        myTable.Columns.Add(New DataColumn("L1", GetType(String)))
        myTable.Columns.Add(New DataColumn("L2", GetType(Double)))
        myTable.Columns.Add(New DataColumn("L3", GetType(Double)))
        myTable.Columns.Add(New DataColumn("L4", GetType(Double)))
        myTable.Columns.Add(New DataColumn("L5", GetType(Double)))
        myTable.Columns.Add(New DataColumn("L6", GetType(Double)))
        Me.ds_.Tables.Add(myTable)
        gexPerson_gen("PersonCode", "รหัส", 80)
        gexPerson_gen("Name", "ชื่อ นามสกุล", 120)
        gexPerson_gen("StartDate", "วันเริ่มงาน", 120)
        gexPerson.Tables(0).Columns("StartDate").FormatString = "dd/MMM/yyyy"
        gexPerson_gen("PositionNameT", "ตำแหน่ง", 120)
        gexPerson_gen("Cmb2NameT", LoginTime.L_Cmb2, 120)
        gexPerson_gen("LeaveLevel", "ระดับ", 120)
        gexPerson_gen("L1", "แม่แบบ", 120)
        ' A Year_SumHistory of N gives captions for year N-1 and year N. An empty value gives -1
        ' and 0 through Val.
        gexPerson_gen("L2", "สิทธิ์โอนมาจากปี " & Val(Year_SumHistory) - 1, 80)
        gexPerson_gen("L3", "สิทธิ์ปี " & Val(Year_SumHistory), 80)
        gexPerson_gen("L4", "สิทธ์รวม", 80)
        gexPerson_gen("L5", "ใช้ไป", 80)
        gexPerson_gen("L6", "คงเหลือ", 80)


    End Sub
    ''' <summary>
    ''' The Add sits in the Catch, which runs only when looking up the key fails, that is, when the
    ''' column is missing. Repeated calls therefore leave existing columns and their captions
    ''' unchanged.
    ''' </summary>
    Sub gexPerson_gen(ByVal st As String, ByVal Cname As String, ByVal Width_ As Integer)
        Try
            If gexPerson.Tables(0).Columns(st).Key <> st Then

            End If
        Catch ex As Exception
            gexPerson.Tables(0).Columns.Add(st)
            gexPerson.Tables(0).Columns(st).Caption = Cname
            gexPerson.Tables(0).Columns(st).DataMember = st
            gexPerson.Tables(0).Columns(st).EditType = Janus.Windows.GridEX.EditType.TextBox
            gexPerson.Tables(0).Columns(st).Width = Width_
            gexPerson.Tables(0).Columns(st).CellStyle.BackColor = Color.Linen
        End Try

    End Sub
    ''' <summary>
    ''' For each employee, computes carried-over, new and total annual entitlement, the type-1 leave
    ''' used since SumLeave1, and the remainder, all as days at that person's HP.
    ''' </summary>
    Sub LoadExcel1()
        Dim Rows_c(2) As Long
        M_Num.ckTE()
        Rows_c(0) = 0
        Rows_c(1) = 0
        Rows_c(2) = 0
        Me.XtraProgressBar1.BarValue = 0
        Rows_c(0) = ds_Table.Tables("Load_ConfigLeave").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Try
            GetDT0()
        Catch ex As Exception
        End Try
        Try
            ds_.Tables("Leave").Clear()
        Catch ex As Exception
        End Try
        For Each dt As DataRow In ds_Table.Tables("Load_ConfigLeave").Rows
            dr = ds_.Tables("Leave").NewRow
            dr("PersonID") = dt("PersonID")
            dr("Personcode") = dt("Personcode")
            dr("Name") = dt("Name")
            dr("StartDate") = dt("StartDate")
            dr("PositionNameT") = dt("PositionNameT")
            dr("Cmb2NameT") = dt("Cmb2NameT")
            dr("LeaveLevel") = Val(dt("LeaveLevel") & "")
            dr("L1") = dt("Shifttemplate_Name") & ""
            ' HP comes from LoginTime by salary type, then HperUser in h:mm form overrides it, so
            ' "7:30" gives 450. A value without a colon fails on tmA(1), the Catch skips the
            ' assignment, and the salary-type HP stays.
            If dt("TypeProcessSalary") = "M" Then
                HP = LoginTime.HP_M
            Else
                HP = LoginTime.HP_D
            End If

            Try
                If (dt("HperUser") & "") <> "" Then
                    Dim tmA() As String = Split(CStr(dt("HperUser")), ":")
                    HP = (Val(tmA(0)) * 60) + Val(tmA(1))
                End If
            Catch ex As Exception

            End Try

            Dim SumL As Double = 0
            Dim SumLUsed As Double = 0

            annal_D = Val((dt("Move_Annal_D") & ""))
            annal_H = Val((dt("Move_Annal_H") & ""))
            annal_M = Val((dt("Move_Annal_M") & ""))
            ' Carried-over entitlement in minutes: days use HP while hours use a fixed 60. For
            ' example, HP 480 with 2 days, 4 hours and 0 minutes gives 960 + 240 = 1200, so L2
            ' shows 2.5 days.
            SumL = (annal_D * HP) + (annal_H * 60) + annal_M

            dr("L2") = Format((SumL) / HP, CkDigi)
            annal_D = Val((dt("New_Annal_D") & ""))
            annal_H = Val((dt("New_Annal_H") & ""))
            annal_M = Val((dt("New_Annal_M") & ""))
            SumL = (annal_D * HP) + (annal_H * 60) + annal_M
            dr("L3") = Format((SumL) / HP, CkDigi)


            ' The total adds the parts before converting to minutes. SumL keeps these total
            ' minutes for the remainder computed below.
            annal_D = Val((dt("New_Annal_D") & "")) + Val((dt("Move_Annal_D") & ""))
            annal_H = Val((dt("New_Annal_H") & "")) + Val((dt("Move_Annal_H") & ""))
            annal_M = Val((dt("New_Annal_M") & "")) + Val((dt("Move_Annal_M") & ""))
            SumL = (annal_D * HP) + (annal_H * 60) + annal_M
            dr("L4") = Format((SumL) / HP, CkDigi)
            Try
                ds_DataLoad.Tables("Leave_Process").Clear()
            Catch ex As Exception
            End Try
            ' LeaveI1 is divided by HP like the entitlement, so it is treated as minutes. SUM
            ' without GROUP BY returns one row, NULL when no day matches, and Val of NULL & ""
            ' gives 0, so the remainder then equals the total.
            sqlStr = "SELECT sum(LeaveI1) as L1   FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(SumLeave1.Value.Date) & "' and WorkDay<='" & ConvertDate(ccbLeave_DateE.Value.Date) & "' and  PersonID =" & dt("Personid")
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)

            If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
                SumLUsed = Val(ds_DataLoad.Tables("Leave_Process").Rows(0)("L1") & "")
                dr("L5") = Format((SumLUsed) / HP, CkDigi)
            End If
            ' Remainder in minutes. For example, 1200 − 600 = 600 shows as 1.25 days at HP 480.
            SumL = SumL - SumLUsed
            dr("L6") = Format((SumL) / HP, CkDigi)
            ds_.Tables("Leave").Rows.Add(dr)
            Rows_c(1) += 1
            ' Shows the percentage done, so row 45 of 200 sets 22. Rows whose count is a multiple
            ' of 10 skip the update. Rows_c(0) is nonzero whenever the loop body runs, so the
            ' division is safe from zero.
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                If Rows_c(1) Mod 10 <> 0 Then
                    Me.XtraProgressBar1.BarValue = Int((Rows_c(1) / Rows_c(0)) * 100)

                End If

            End If
            ' Lets the progress bar repaint during the per-person database round trips.
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        gexPerson.SetDataBinding(ds_, "Leave")
    End Sub
    ''' <summary>
    ''' Creates the second report's Leave table: L1 to L20, one column per leave type with captions
    ''' from LoginTime.Leave(i), plus late, early and warning columns. Like GetDT0, it takes effect
    ''' only on its first call.
    ''' </summary>
    Sub GetDT1()
        Dim myTable As New DataTable
        myTable.TableName = "Leave"
        myTable.Columns.Add(New DataColumn("P_ID", GetType(Long)))
        myTable.Columns(0).AutoIncrement = True
        myTable.Columns(0).AutoIncrementStep = 1
        myTable.Columns(0).AutoIncrementSeed = 1
        myTable.Columns.Add(New DataColumn("PersonID", GetType(Double)))
        myTable.Columns.Add(New DataColumn("PersonCode", GetType(String)))
        myTable.Columns.Add(New DataColumn("Name", GetType(String)))
        myTable.Columns.Add(New DataColumn("StartDate", GetType(Date)))
        myTable.Columns.Add(New DataColumn("PositionNameT", GetType(String)))
        myTable.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
        myTable.Columns.Add(New DataColumn("LeaveLevel", GetType(String)))
        For i = 1 To 20
            myTable.Columns.Add(New DataColumn("L" & i, GetType(Double)))
        Next
        myTable.Columns.Add(New DataColumn("Late", GetType(Double)))
        myTable.Columns.Add(New DataColumn("LateC", GetType(Double)))
        myTable.Columns.Add(New DataColumn("Early", GetType(Double)))
        myTable.Columns.Add(New DataColumn("EarlyC", GetType(Double)))
        myTable.Columns.Add(New DataColumn("Behave", GetType(Double)))
        Me.ds_.Tables.Add(myTable)
        gexPerson_gen("PersonCode", "รหัส", 80)
        gexPerson_gen("Name", "ชื่อ นามสกุล", 120)
        gexPerson_gen("StartDate", "วันเริ่มงาน", 120)
        gexPerson.Tables(0).Columns("StartDate").FormatString = "dd/MMM/yyyy"
        gexPerson_gen("PositionNameT", "ตำแหน่ง", 120)
        gexPerson_gen("Cmb2NameT", LoginTime.L_Cmb2, 120)
        gexPerson_gen("LeaveLevel", "ระดับ", 120)
        For i = 1 To 20
            gexPerson_gen("L" & i, LoginTime.Leave(i), 80)
        Next
        gexPerson_gen("Late", "มาสาย(นาที)", 80)
        gexPerson_gen("LateC", "มาสาย(ครั้ง)", 80)
        gexPerson_gen("Early", "ออกก่อน(ครั้ง)", 80)
        gexPerson_gen("EarlyC", "ออกก่อน(นาที)", 80)
        gexPerson_gen("Behave", "ใบเตือน", 80)

    End Sub

    ''' <summary>
    ''' For each employee, sums each leave type's minutes over its counting window and converts them
    ''' to days. It also copies the raw late and early sums and counts flagged warnings in the same
    ''' window.
    ''' </summary>
    Sub LoadExcel2()
        Dim Rows_c(2) As Long
        M_Num.ckTE()
        Rows_c(0) = 0
        Rows_c(1) = 0
        Rows_c(2) = 0
        Me.XtraProgressBar1.BarValue = 0
        Rows_c(0) = ds_Table.Tables("Load_ConfigLeave").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Try
            GetDT1()
        Catch ex As Exception
        End Try
        Try
            ds_.Tables("Leave").Clear()
        Catch ex As Exception
        End Try

        ' The warning count below runs on this connection, not on one left open by another screen.
        cExecute = New connExecute("")
        For Each dt As DataRow In ds_Table.Tables("Load_ConfigLeave").Rows
            dr = ds_.Tables("Leave").NewRow
            dr("PersonID") = dt("PersonID")
            dr("Personcode") = dt("Personcode")
            dr("Name") = dt("Name")
            dr("StartDate") = dt("StartDate")
            dr("PositionNameT") = dt("PositionNameT")
            dr("Cmb2NameT") = dt("Cmb2NameT")
            dr("LeaveLevel") = Val((dt("LeaveLevel") & ""))

            If dt("TypeProcessSalary") = "M" Then
                HP = LoginTime.HP_M
            Else
                HP = LoginTime.HP_D
            End If
            Try
                If (dt("HperUser") & "") <> "" Then
                    Dim tmA() As String = Split(CStr(dt("HperUser")), ":")
                    HP = (Val(tmA(0)) * 60) + Val(tmA(1))
                End If
            Catch ex As Exception
            End Try

            Try
                ds_DataLoad.Tables("Leave_Process").Clear()
            Catch
            End Try

            ' Type 1 counts from SumLeave1, as in report 0; the later queries count from
            ' SumleaveOther.
            sqlStr = "SELECT sum(LeaveI1) as L1   FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(SumLeave1.Value.Date) & "' and WorkDay<='" & ConvertDate(ccbLeave_DateE.Value.Date) & "' and  PersonID =" & dt("Personid")
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)
            If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
                dr("L1") = Format(Val(ds_DataLoad.Tables("Leave_Process").Rows(0)("L1") & "") / HP, CkDigi)
            End If

            Try
                ds_DataLoad.Tables("Leave_Process").Clear()
            Catch
            End Try
            sqlStr = "SELECT sum(LeaveI2) as L2,sum(LeaveD2) as D2,sum(LeaveI3) as L3,sum(LeaveD3) as D3 ,sum(LeaveI4) as L4,sum(LeaveD4) as D4,sum(LeaveI5) as L5,sum(LeaveD5) as D5,sum(LeaveI6) as L6,sum(LeaveD6) as D6,sum(LeaveI7) as L7,sum(LeaveD7) as D7,sum(LeaveI8) as L8,sum(LeaveD8) as D8,sum(LeaveI9) as L9,sum(LeaveD9) as D9,sum(LeaveI10) as L10,sum(LeaveD10) as D10,sum(LeaveI11) as L11,sum(LeaveD11) as D11,sum(LeaveI12) as L12,sum(LeaveD12) as D12,sum(LeaveI13) as L13,sum(LeaveD13) as D13,sum(LeaveI14) as L14,sum(LeaveD14) as D14,sum(LeaveI15) as L15,sum(LeaveD15) as D15,sum(LeaveI16) as L16,sum(LeaveD16) as D16,sum(LeaveI17) as L17,sum(LeaveD17) as D17,sum(LeaveI18) as L18,sum(LeaveD18) as D18,sum(LeaveI19) as L19,sum(LeaveD19) as D19,sum(LeaveI20) as L20,sum(LeaveD20) as D20 ,sum(LeaveI21) as L21,sum(LeaveD21) as D21    ,sum(Late_TimeIn) as Late   ,sum(C_Late) as LateC   ,sum(C_Beforce) as Beforce ,sum(Beforce_TimeOut_Cut) as BeforceC      FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(SumleaveOther.Value.Date) & "' and WorkDay<='" & ConvertDate(ccbLeave_DateE.Value.Date) & "' and  PersonID =" & dt("Personid")
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)
            If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
                dr1 = ds_DataLoad.Tables("Leave_Process").Rows(0)
                For C = 2 To 20
                    Dim L_ As Integer = 0
                    L_ = Val(dr1("L" & C) & "")
                    L_ = L_ + Val(dr1("D" & C) & "")
                    dr("L" & C) = Format((L_) / HP, CkDigi)
                Next
                dr("Late") = Val(dr1("Late") & "")
                dr("LateC") = Val(dr1("LateC") & "")
                dr("Early") = Val(dr1("Beforce") & "")
                dr("EarlyC") = Val(dr1("BeforceC") & "")
            End If

            ' Counts this person's warnings whose note has RoyalCk = 1, dated within SumleaveOther
            ' to the end date. Val(oCount & "") turns a null or missing scalar into 0.
            sqlStr = "  SELECT  COUNT(*) AS tcount  "
            sqlStr = sqlStr & " FROM   PNT_Behave INNER JOIN PNM_BehaveNote ON PNT_Behave.BehaveNoteID = PNM_BehaveNote.BehaveNoteID "

            sqlStr = sqlStr & " Where  PNM_BehaveNote.RoyalCk=1 and   PNT_Behave.personid = " & dt("PersonID") & " and   BehaveDate between '" & ConvertDate(SumleaveOther.Value.Date) & "' and   '" & ConvertDate(ccbLeave_DateE.Value.Date) & "' "
            Dim oCount As Object = cExecute.ExecuteScalar(sqlStr, Nothing)
            dr("Behave") = Val(oCount & "")
            ds_.Tables("Leave").Rows.Add(dr)
            Rows_c(1) += 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                If Rows_c(1) Mod 10 <> 0 Then
                    Me.XtraProgressBar1.BarValue = Int((Rows_c(1) / Rows_c(0)) * 100)

                End If

            End If
            Application.DoEvents()
        Next
        ' Closes the connection that was opened before the loop and used for each warning count.
        cExecute.Close()
        xgp1.Visible = False
        xgp2.Visible = False
        gexPerson.SetDataBinding(ds_, "Leave")
    End Sub


    ''' <summary>
    ''' Opens the warning-note setup modally. Report 0 hides this button, since only LoadExcel2
    ''' counts warnings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New FrmSetBehaveNote()
        frm.ShowDialog()
    End Sub
End Class
