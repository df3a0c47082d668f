Partial Public Class frmDiliEvtelor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets ckcomboEmp to False so the first click on either employee-code combo binds both of them
    ''' (see SetEmp). The month table is loaded before the two month combos bind to it, and the
    ''' selection lists and config are loaded after the toolbar and status text are set.
    ''' </summary>
    Private Sub frmDiliEvtelor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        Call LoadNavigation()
        Call CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        CalendarCombo1.Value = Now
        ccmYear.Value = Now
        ' TAM_Month fills the "TAM_Month" table in ds_Table, and mccMonth and MultiColumnCombo1
        ' both bind to that same table.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        MultiColumnCombo1.SetDataBinding(ds_Table, "TAM_Month")
        Call ModuleToolBar.SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Call Load_DataSelect()
        Call LoadConfig()


        ' Grid columns L1 to L21 take their captions from LoginTime.Leave(1) to Leave(21) and a
        ' fixed width of 50, so Leave is read from index 1 and index 0 is never used here.
        Dim i As Integer
        For i = 1 To 21
            gexPerson.Tables(0).Columns("L" & i).Caption = LoginTime.Leave(i)
            gexPerson.Tables(0).Columns("L" & i).Width = 50
        Next

        ' The check boxes receive the same 21 captions in the same order, so CheckBox n and grid
        ' column Ln carry the same label.
        CheckBox1.Text = LoginTime.Leave(1)
        CheckBox2.Text = LoginTime.Leave(2)
        CheckBox3.Text = LoginTime.Leave(3)
        CheckBox4.Text = LoginTime.Leave(4)
        CheckBox5.Text = LoginTime.Leave(5)

        CheckBox6.Text = LoginTime.Leave(6)
        CheckBox7.Text = LoginTime.Leave(7)
        CheckBox8.Text = LoginTime.Leave(8)
        Checkbox9.Text = LoginTime.Leave(9)
        CheckBox10.Text = LoginTime.Leave(10)

        CheckBox11.Text = LoginTime.Leave(11)
        CheckBox12.Text = LoginTime.Leave(12)
        CheckBox13.Text = LoginTime.Leave(13)
        CheckBox14.Text = LoginTime.Leave(14)
        CheckBox15.Text = LoginTime.Leave(15)

        CheckBox16.Text = LoginTime.Leave(16)
        CheckBox17.Text = LoginTime.Leave(17)
        CheckBox18.Text = LoginTime.Leave(18)
        CheckBox19.Text = LoginTime.Leave(19)
        CheckBox20.Text = LoginTime.Leave(20)
        CheckBox21.Text = LoginTime.Leave(21)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button2, the No button, is the default, so pressing Enter on the prompt cancels
        ' processing.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' An empty month or period ends the click without any message.
        If mccMonth.Text.Trim = "" Then
            Exit Sub
        End If

        If ccmPeriod.Text.Trim = "" Then
            Exit Sub
        End If
        xgp1.Visible = True
        xgp2.Visible = True
        ' Refresh repaints the form immediately, so the two panels appear before Diligent runs on
        ' the same thread rather than after the handler returns.
        Me.Refresh()

        Call Diligent()
        Call CallEvtelor()

        ' The panels are hidden only after Diligent and then CallEvtelor have both returned.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub


    ''' <summary>
    ''' Fills the selection lists: employee codes (bound to the code combos on first click, see
    ''' SetEmp), the six group value lists CM1 to CM6 and the group picker.
    ''' </summary>
    Sub Load_DataSelect()
        ' Any exception here is ignored, such as the table not yet existing on the first call, so
        ' the query below still runs and refills Rdb_IDEmp.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp")
        ' CmSql(i - 1) maps the loop's 1 to 6 onto the zero-based array. For example, i = 3 uses
        ' sqlDistinctCm3, orders by PNM_Cmb3.Cmb3Code and fills table CM3.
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
        ' Only CM1 is bound here, and it is bound to both the start and end combos.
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
        If ckcomboEmp = False Then
            ' DoEvents lets pending window messages be handled before the binding starts. The flag
            ' is set afterwards, so later clicks skip the binding.
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    ''' <summary>
    ''' Both click handlers call SetEmp, so whichever combo is clicked first binds both of them.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
End Class
