' Loads people with their pay_SundaySolnedex value from TAP_DataTime into the gexPerson grid, lets
' the user edit that value, and writes the edits back. Rows can be filtered by all, by a range in
' one of six group codes or by position, or by a person-code range, plus an optional daily or
' monthly salary-type filter. All lookup and grid tables live in the shared DataSet ds_Table,
' which is filled at load before the handlers are wired, so every filter change reruns the grid
' query. Button3 sets one TAM_ConfigNito value on all loaded rows in memory, and Button1 saves the
' modified rows in one transaction.
Imports System.Data.OleDb

Public Class frmsetSpeciaNito
    ''' <summary>
    ''' Shared DataSet holding every table bound on this form; each named table is cleared and
    ''' refilled rather than recreated.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set once the employee range combos have been bound, so SetEmp binds them only once; it is
    ''' reset to False at load.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Captions are replaced only when Lang is "E"; in any other language the designer text stays
    ''' as it is.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            Call LoginTime.LoadLabel("G")
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label13.Text = LoginTime.Ck_Label(Me.Name, 6)

            ' From here Ck_Label indexes refer to this form's own label set, not the "G" set
            ' loaded above.
            Call LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)

            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 4)

            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 6)

            CheckBox2.Text = "Month"
            CheckBox1.Text = "Day"


        End If
    End Sub

    ''' <summary>
    ''' Load_DataSelect must run before the handlers can fire, because they rebind to the CM,
    ''' Position and TAM_SelectGroup tables it fills.
    ''' </summary>
    Private Sub frmSetGroupDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Call Load_DataSelect()
        Call setOptinClick()
        ckcomboEmp = False

        If LoginTime.Type_OpenMenu = 1 Then Call CkEditMoney()
        Try
            ' On first load the table does not exist yet, so Tables returns Nothing and Clear
            ' throws; the Try discards that error.
            ds_Table.Tables("TAM_ConfigNito").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  *  from TAM_ConfigNito Where CompanyID=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigNito", False)
        MultiColumnCombo1.SetDataBinding(ds_Table, "TAM_ConfigNito")
        ' The grid's first dropdown shares this table, so that grid column offers the same config
        ' entries as MultiColumnCombo1.
        CType(gexPerson.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_ConfigNito")


    End Sub
    ''' <summary>
    ''' When the user has no ADM_CkProgram row with ProCode 'ZESA', Button3 is disabled and grid
    ''' column 3 becomes read-only; with a row, nothing changes.
    ''' </summary>
    Sub CkEditMoney()
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZESA'  and  UserID = " & LoginTime.L_IDUser
        da.GetDataset(ds, sqlStr, "ADM_CkProgram", False)
        If ds.Tables("ADM_CkProgram").Rows.Count > 0 Then

        Else
            Button3.Enabled = False
            gexPerson.RootTable.Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit

        End If
    End Sub
    ''' <summary>
    ''' Runs once at load; calling it again would attach duplicate handlers and reload the grid
    ''' twice per click.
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
    ''' Checks the radio button that matches the closed combo before reloading, so Load_DataOption
    ''' uses the mode the user just edited.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MC As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        MC = sender
        Select Case MC.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True

        End Select
        Call Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds strWHerepaycut, which is appended after LoginTime.L_Wh, so each fragment starts with
    ''' " and". For example, group 3 with range 10 to 20 gives " and (PNT_Person.Cmb3ID between 10
    ''' and 20) ".
    ''' </summary>
    Sub Load_DataOption()
        Dim strWHerepaycut As String
        Dim SQL() As String
        If rdb_All.Checked = True Then
            strWHerepaycut = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen it returns without reloading, so the grid keeps its previous
            ' rows.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 And mcc_SelectGroup.Value < 7 Then
                ' Appending "" before Val turns an empty or null combo value into 0.
                strWHerepaycut = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
            If mcc_SelectGroup.Value = 7 Then
                SQL = New String() {" and (PNT_Person.PositionID  between ", Val(mccS_Cm1.Value & ""), " and ", Val(mccE_Cm1.Value & ""), ") "}
                strWHerepaycut = String.Concat(SQL)
            End If

        End If

        If rdb_IDEmp.Checked = True Then
            ' Person codes are compared as text, and single quotes are doubled so a code that
            ' contains a quote stays inside the literal.
            SQL = New String() {" and (PNT_Person.PersonCode between '", Replace(Trim(mccS_Emp.Text & ""), "'", "''"), "' and '", Replace(Trim(mccE_Emp.Text & ""), "'", "''"), "') "}
            strWHerepaycut = String.Concat(SQL)
        End If
        Try
            ' The old rows are cleared before the refill; the Try absorbs the error raised when
            ' the table does not exist yet.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        Dim CkType As String = ""
        ' The salary-type filter applies only when exactly one box is checked; with both or
        ' neither checked, both types load.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then CkType = "  and PNT_Person.TypeProcessSalary='D'  "
            If CheckBox2.Checked = True Then CkType = "  and PNT_Person.TypeProcessSalary='M'  "

        End If
        ' The inner join on PersonID leaves out any person without a TAP_DataTime row;
        ' pay_SundaySolnedex is converted to numeric(18,0) and rows are ordered by PersonCode.
        SQL = New String() {LoginTime.sqlPersonName, ",convert(numeric(18,0),TAP_DataTime.pay_SundaySolnedex) as pay_SundaySolnedex ", LoginTime.sqlForm, _
         "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID ", LoginTime.L_Wh, "  ", strWHerepaycut, CkType, _
         "    Order by PNT_Person.PersonCode"}
        sqlStr = String.Concat(SQL)
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")


    End Sub
    ''' <summary>
    ''' Binds both person-code combos to Rdb_IDEmp on the first click only; DoEvents lets pending UI
    ''' messages run first.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub
        Application.DoEvents()
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub
    Sub Load_DataSelect()
        Dim NewRowTH As DataRow
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' Fills Rdb_IDEmp, which SetEmp later binds to the employee range combos.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        'หา cm 1-6 -----------------------------------------------------
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        '------------------------------------------------------------
        Try
            ds_Table.Tables("Position").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)

        ' IDs 1 to 6 of TAM_SelectGroup map to tables CM1..CM6 and columns Cmb1ID..Cmb6ID.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ' Row ID 7 is added in code after binding and shows through the bound table; ID 7 selects
        ' the Position table and PositionID.
        NewRowTH = ds_Table.Tables("TAM_SelectGroup").NewRow
        NewRowTH("ID") = 7
        NewRowTH("P_Name") = "ตำแหน่ง"

        ds_Table.Tables("TAM_SelectGroup").Rows.Add(NewRowTH)


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes any pending cell edit into the DataTable so that row counts as modified.
        gexPerson.UpdateData()
        Call SaveEditData()
    End Sub
    ''' <summary>
    ''' Only rows in ModifiedCurrent state are saved, each as an UPDATE on TAP_DataTime by PersonID.
    ''' For example, PersonID 15 edited to 300 sends "Update TAP_DataTime set pay_SundaySolnedex=300
    ''' Where PersonID=15". Any exception skips Commit and shows the failure message. Row states are
    ''' not accepted afterwards, so saving again resends the same rows.
    ''' </summary>
    Sub SaveEditData()
        Dim Dv As DataView
        Dim I As Integer
        Try
            Dv = New DataView
            Dv = New DataView(ds_Table.Tables("Person"))
            Dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            '-------------------------------------------------
            'ตรวจสอบการแก้ไข 
            For I = 0 To Dv.Count - 1
                ' Appending "" before Val turns a DBNull cell into 0.
                cmdsqlStr = "Update " & "TAP_DataTime" & " set pay_SundaySolnedex=" & Val(Dv(I)("pay_SundaySolnedex") & "") & "  Where PersonID=" & Dv(I)("Personid")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next

            cExecute.Commit()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Changes the value only in memory and marks the rows modified; Button1 must be pressed to
    ''' store it, and a grid reload before that discards it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะตั้งรหัสเบี้ยขยันใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim R As DataRow
        For Each R In ds_Table.Tables("Person").Rows
            R("pay_SundaySolnedex") = MultiColumnCombo1.Value
        Next
    End Sub

    ''' <summary>
    ''' Forces group-range mode, clears both range combos, and rebinds them to CMn for values 1 to 6
    ''' or to Position for value 7. For example, value 4 binds CM4. The grid itself reloads only
    ''' when a range combo closes.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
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
    ''' Toggling either salary-type box reloads the grid with the new filter.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Call Load_DataOption()
    End Sub
    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        Call Load_DataOption()
    End Sub
End Class
