' A screen for normal overtime requests. It fills selection lists of employee codes and group
' values, and lets the user pick all employees, a range of one group's values or a range of
' employee codes. It then shows the matching employees in gexPerson and their overtime rows for
' the date in ccbDate in gexTime. The Load handler sets captions, grid columns and extra controls
' from LoginTime settings, fills the lists, and wires the radio buttons and range combos so that
' each click or close-up reruns Load_DataOption. Every table lives in ds_Table and is filled
' through da_Table, and each shown load clears its table first inside a Try, because Tables(name)
' returns Nothing before the first fill.
Partial Class frmOTNormal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one DataSet behind every binding on the form: Person, TAP_OTNormal, Rdb_IDEmp, CM1 to
    ''' CM6, TAM_SelectGroup, TAM_ConfigOT, TAM_Shift, TAM_JobTypeOT, and TAM_TypeOT, which case 375
    ''' of the Load handler adds a row to.
    ''' </summary>
    Private ds_Table As New DataSet
    ''' <summary>
    ''' Every query on the form goes through GetDataset on this object, each into a named table of
    ''' ds_Table.
    ''' </summary>
    Private da_Table As New Mydata(adoConn, "", "")
    Private CkAED As String
    ''' <summary>
    ''' False until SetEmp has bound the two employee-code combos. Load resets it, so the binding
    ''' happens once per form load.
    ''' </summary>
    Private ckcomboEmp As Boolean
    ''' <summary>
    ''' Passed to SetToolsBar when the toolbar is set up in Load.
    ''' </summary>
    Private Ck_codeMenu As String

    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdOT3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdOT2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdOT1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MccTAM_TypeOTExIN As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtShift As System.Windows.Forms.TextBox
    Friend WithEvents ckShift As System.Windows.Forms.CheckBox
    Friend WithEvents mcc_JobType As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' Adds row colouring to the grid layouts, so it needs the ck1 and Approve columns to exist in
    ''' the RootTables. In gexTime, ck1 = 1 turns light cyan, while in gexPerson the same colour
    ''' marks ck1 = 0.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim new_condition As Janus.Windows.GridEX.GridEXFormatCondition

        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("ck1"), Janus.Windows.GridEX.ConditionOperator.Equal, 1)
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 255, 255)

        gexTime.RootTable.FormatConditions.Add(new_condition)

        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexPerson.RootTable.Columns("ck1"), Janus.Windows.GridEX.ConditionOperator.Equal, 0)
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 255, 255)
        gexPerson.RootTable.FormatConditions.Add(new_condition)

        ' Approve is matched against text values "1", "2" and "3", each with its own back colour.
        ' ck1 is matched against integers.
        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "1")
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 192, 255)
        gexTime.RootTable.FormatConditions.Add(new_condition)

        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "2")
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 192, 50)
        gexTime.RootTable.FormatConditions.Add(new_condition)

        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "3")
        new_condition.FormatStyle.BackColor = Color.FromArgb(192, 125, 150)
        gexTime.RootTable.FormatConditions.Add(new_condition)

        ' A row whose Approve is "N" gets red struck-out text rather than a back colour.
        new_condition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), Janus.Windows.GridEX.ConditionOperator.Equal, "N")
        new_condition.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        new_condition.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(new_condition)

    End Sub
    ''' <summary>
    ''' Replaces designer captions only when Lang is "E"; for any other value the designer text
    ''' stays. Labels come from LoginTime by form name and index, after LoadLabel has run for this
    ''' form. Index 3 is reused for every employee-code caption.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)

            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 10)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 11)
            Label8.Text = LoginTime.Ck_Label(Me.Name, 12)
            rdOT1.Text = LoginTime.Ck_Label(Me.Name, 13)
            rdOT2.Text = LoginTime.Ck_Label(Me.Name, 14)
            rdOT3.Text = LoginTime.Ck_Label(Me.Name, 15)
            ' Grid columns here are addressed by position, so moving a column in the grid layout
            ' changes which caption it gets.
            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 20)
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexTime.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 20)
            gexTime.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 10)
            gexTime.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexTime.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 11)
            gexTime.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexTime.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 15)
            gexTime.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Me.Name, 12)
            ' These named columns get fixed English captions instead of looked-up labels.
            gexTime.Tables(0).Columns("Approve").Caption = "Job title"
            gexTime.Tables(0).Columns("ID_JobOT").Caption = "Approve Status"
            gexTime.Tables(0).Columns("OT_comment").Caption = "Note"
            Label9.Text = "Note"
            gexTime.Tables(0).Columns("OT_Money").Caption = "Package"

            ' The captions for the four columns of the note preset combo come from TMsg entries.
            MultiColumnCombo1.DropDownList.Columns(0).Caption = TMsg.เริ่มเวลา
            MultiColumnCombo1.DropDownList.Columns(1).Caption = TMsg.ถึงเวลา
            MultiColumnCombo1.DropDownList.Columns(2).Caption = TMsg.รวมเวลา
            MultiColumnCombo1.DropDownList.Columns(3).Caption = TMsg.หมายเหตุ


        End If


    End Sub
    Private Sub frmOTNormal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When TypeProcess is 381, the ID_JobOT and OT_comment columns and Label8 and Label9 get
        ' other captions, in English when LoginTime.Lang is "E".
        If LoginTime.TypeProcess = 381 Then
            Label8.Text = "Maker"
            Label9.Text = "รายละเอียดงาน"
            gexTime.RootTable.Columns("ID_JobOT").Caption = "Maker"
            gexTime.RootTable.Columns("OT_comment").Caption = "รายละเอียดงาน"
            If LoginTime.Lang = "E" Then
                Label9.Text = "Job detail"
                gexTime.RootTable.Columns("OT_comment").Caption = "Job detail"
            End If

        End If
        ' Reset so that the first click on either employee-code combo binds it again through
        ' SetEmp.
        ckcomboEmp = False
        LoadLang()

        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.การขอโอทีแบบปกติ & "]"
        Dim dtb As New DataTable
        ' The format conditions are attached to the grid layouts before any data is bound.
        AddConditionalFormatting()

        ' GroupBox4 and CK_ShiftOrder2 are decided by several checks in turn, and a later check
        ' wins. Example: Type_CaseProgram = 1 shows GroupBox4, TypeProcess = 2 hides it again
        ' below, and the hotel check further down shows it once more.
        If LoginTime.Type_CaseProgram = 1 Then
            GroupBox4.Visible = True
        Else
            gexTime.RootTable.Columns("CK_ShiftOrder2").Visible = False

        End If


        ' The OT type combo and the Type_OT grid column appear only under one of these three
        ' settings.
        If LoginTime.TypeProcess = 2 Or LoginTime.Type_OpenOTHoTel = 1 Or LoginTime.Type_LeaveOT = 1 Then
            MccTAM_TypeOTExIN.Visible = True
            GroupBox4.Visible = False

        Else
            gexTime.RootTable.Columns("Type_OT").Visible = False

        End If

        ' The Person table is added to ds_Table with a fixed column set before any query runs.
        ' Load_DataOption later clears and fills the table of this name and binds it to gexPerson.
        dtb.TableName = "Person"
        dtb.Columns.Add(New DataColumn("ID_OTNormal", GetType(Long)))
        dtb.Columns.Add(New DataColumn("OT_TimeS", GetType(String)))
        dtb.Columns.Add(New DataColumn("OT_TimeE", GetType(String)))
        dtb.Columns.Add(New DataColumn("OT_TotalTime", GetType(String)))
        dtb.Columns.Add(New DataColumn("OT_Money", GetType(Integer)))
        dtb.Columns.Add(New DataColumn("ID_JobOT", GetType(Long)))
        dtb.Columns.Add(New DataColumn("Type_OT", GetType(Integer)))
        dtb.Columns.Add(New DataColumn("Shift", GetType(String)))
        dtb.Columns.Add(New DataColumn("TimeShift", GetType(String)))
        ds_Table.Tables.Add(dtb)
        CkAED = ""
        ' The lists are filled and bound before setOptinClick attaches the handlers that query
        ' them.
        Call Load_DataSelect()
        Call setOptinClick()

        ' Load_DataOption uses only the date part of this value in its OT query.
        ccbDate.Value = Now
        SetToolsBar(tlbMenubar, True, True, False, False, False, False, False, False, False, True, False, False, True, Ck_codeMenu)
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        If LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            GroupBox4.Visible = True
            gexTime.RootTable.Columns("CK_ShiftOrder2").Visible = True
        End If
        ' The empty branch leaves ckpay_AfterOT visible only when TypeProcess is 108.
        If LoginTime.TypeProcess = 108 Then

        Else
            gexTime.Tables(0).Columns("ckpay_AfterOT").Visible = False
        End If
        getNoteLeave()

        If LoginTime.TypeProcess = 138 Then
            Label10.Visible = True

        End If

        ' GroupBox4 is placed 5 pixels right of the type combo, and GroupBox2 grows by GroupBox4's
        ' width plus 10 to hold it. Example: a combo at Left 100 with Width 150 puts GroupBox4 at
        ' Left 255.
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 1 Or LoginTime.Type_OpenOTHoTel = 1 Then
            GroupBox4.Visible = True
            GroupBox4.Left = MccTAM_TypeOTExIN.Left + 5 + MccTAM_TypeOTExIN.Width
            GroupBox2.Width += (GroupBox4.Width + 10)
            gexTime.RootTable.Columns("CK_ShiftOrder2").Visible = True
        End If

        ' The shift columns are hidden in both grids whatever the settings. ckShift shows only
        ' when Type_CaseProgram is 0.
        gexPerson.Tables(0).Columns("TimeShift").Visible = False
        gexPerson.Tables(0).Columns("Shift").Visible = False
        gexTime.Tables(0).Columns("TimeShift").Visible = False
        gexTime.Tables(0).Columns("Shift").Visible = False

        If LoginTime.Type_CaseProgram = 0 Then
            ckShift.Visible = True
        Else
            ckShift.Visible = False
        End If
        txtShift.Visible = False
        ' This Try is needed on the first load, when TAM_Shift is not yet in ds_Table and Clear
        ' would be called on Nothing.
        Try
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception

        End Try

        ' Loads shift codes with their in and out times for the logged-in company, ordered by
        ' ID_Shift.
        sqlStr = "SELECT   Shift_Code,  TimeIn , TimeOut FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & " Order by ID_Shift"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift", False)

        ' Extra setup for particular TypeProcess values; any other value changes nothing.
        Select Case LoginTime.TypeProcess
            Case 213
                MccTAM_TypeOTExIN.Visible = False
            Case 375

                ' Adds a fourth OT type (ID 4, P_Type "2") to TAM_TypeOT in memory only.
                ' TAM_TypeOT must already be in ds_Table here, or NewRow is called on Nothing.
                Dim drt As DataRow
                drt = ds_Table.Tables("TAM_TypeOT").NewRow
                drt("ID") = 4
                drt("P_Name") = "ขอโอทีหลังเลิกงาน  ช่วง  2"
                drt("P_Type") = "2"
                ds_Table.Tables("TAM_TypeOT").Rows.Add(drt)
            ' Shows the job-type controls and fills TAM_JobTypeOT first, because gexTime drop-down
            ' index 3 is bound to that same table right after.
            Case EmName_VB.P24_Brilanix_Zenranix
                Label11.Visible = True
                mcc_JobType.Visible = True
                Button7.Visible = True
                LoadTypeOT()
                gexTime.DropDowns(3).SetDataBinding(ds_Table, "TAM_JobTypeOT")
                gexTime.Tables(0).Columns("ID_JotypeOT").Visible = True
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Refills the company's job types and binds mcc_JobType to them.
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
    ''' Sends every radio click and every close-up of the four range combos to Load_DataOption. Load
    ''' calls it once; a second call would attach the handlers twice and run each query twice per
    ''' event.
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

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
    ''' <summary>
    ''' Checks the radio button that matches the closed combo, by the control's Name, before
    ''' reloading. Example: closing mccS_Emp checks rdb_IDEmp, so Load_DataOption builds a
    ''' PersonCode range.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' The query reads whichever radio is checked when the click arrives.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub


    ''' <summary>
    ''' Fills the selection lists: employee codes (bound to the code combos on first click, see
    ''' SetEmp), the six group value lists CM1 to CM6 and the group picker.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Employee IDs and codes under the login's FROM and WHERE parts, ordered by code. SetEmp
        ' binds this list later.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp")
        ' Loop index i from 1 to 6 maps to CmSql(i - 1) and to table "CM" & i. Example: for i = 3,
        ' sqlDistinctCm3 plus L_Wh plus order by PNM_Cmb3.Cmb3Code fills CM3.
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
        ' The range combos start on CM1's values.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        ' ConnLoadTableMaster fills TAM_SelectGroup into ds_Table, which then feeds the group
        ' picker.
        Dim ltm As New ConnLoadTableMaster
        ltm.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' The employee-code combos are bound once, on the first click of either.
    ''' </summary>
    Sub SetEmp()
        ' DoEvents lets pending messages from the click run before the employee list is bound.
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
    ''' The OT note presets (start, end, total, note) offered in MultiColumnCombo1.
    ''' </summary>
    Sub getNoteLeave()
        ' The old binding is dropped before its table is cleared and refilled.
        MultiColumnCombo1.DataBindings.Clear()
        Try
            ds_Table.Tables("TAM_ConfigOT").Clear()
        Catch ex As Exception
        End Try
        ' Reads every TAM_ConfigOT row with no WHERE clause.
        sqlStr = "SELECT TAM_ConfigOT.* FROM  TAM_ConfigOT  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigOT", False)
        MultiColumnCombo1.SetDataBinding(ds_Table, "TAM_ConfigOT")
    End Sub

    ''' <summary>
    ''' Lists the employees picked by the options (all, group range or code range) in gexPerson,
    ''' and their OT requests of the date in ccbDate in gexTime.
    ''' </summary>
    Sub Load_DataOption()
        ' sqlCmb stays empty when rdb_All is checked, so both queries return every employee that
        ' L_Wh allows.
        Dim sqlCmb As String = ""
        If rdb_Cm1.Checked = True Then
            ' In group mode with no group chosen, the method returns before touching either grid,
            ' so they keep their old rows. A group value of 0 or less leaves sqlCmb empty.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Example: group 2 with values 5 to 9 gives " and (PNT_Person.Cmb2ID between 5 and
                ' 9) ". An empty combo becomes 0 through Val, so a missing start value gives a
                ' range from 0.
                sqlCmb = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes in the codes are doubled before the codes go into the SQL text.
            ' Example: A01 to A09 gives PersonCode between 'A01' and 'A09'.
            sqlCmb = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Fills the employee list with the same L_Wh and sqlCmb filter as the OT query below, so
        ' both grids cover the same employees.
        sqlStr = LoginTime.sqlPersonName & LoginTime.sqlForm & LoginTime.L_Wh & sqlCmb & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
        Try
            ds_Table.Tables("TAP_OTNormal").Clear()
        Catch ex As Exception
        End Try
        ' Only rows whose OT_Date equals ccbDate's date through ConvertDate, and whose StatusDel
        ' is 0, are joined in, one row per OT record.
        sqlStr = LoginTime.sqlPersonName & ", TAP_OTNormal.* " & LoginTime.sqlForm & _
                 " INNER JOIN TAP_OTNormal ON PNT_Person.PersonID = TAP_OTNormal.PersonID " & LoginTime.L_Wh & sqlCmb & _
                 " and TAP_OTNormal.OT_Date='" & ConvertDate(ccbDate.Value.Date) & "' and TAP_OTNormal.StatusDel=0 Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)
        gexTime.SetDataBinding(ds_Table, "TAP_OTNormal")
    End Sub
End Class
