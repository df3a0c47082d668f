''' <summary>
''' Shows employees with their email addresses in a grid and saves edited emails back to
''' PNT_PersonDetail. The grid can show everyone, a range of person codes, or a value range within
''' one of six groupings. All data lives in the shared DataSet ds_Table. On load, Load_DataSelect
''' fills the lookup tables, Load_DataOption fills the grid table TAP_OTNormal, and the radio and
''' combo handlers are attached last, so binding the combos during load does not fire them. Each
''' filter change reruns Load_DataOption, and SaveEdit writes changed emails and then reloads.
''' </summary>
Public Class FrmSetemailRB
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Captions change only when Lang is "E"; otherwise the designer texts stay. Most labels come
    ''' from LoginTime.Ck_Label, keyed by this form's name and an index, after LoadLabel("G") has
    ''' been called.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            Me.GroupBox1.Text = "Coverage"
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)

            Text = "Setting Email"
            Button1.Text = "Save"
            Button2.Text = "Close"

            gexTime.Tables(0).Columns(1).Caption = "Code"
            gexTime.Tables(0).Columns(2).Caption = "Name - Surname"
        End If
    End Sub
    ''' <summary>
    ''' These handlers have no Handles clause, so they are wired only by this call, which
    ''' FrmSetEmail_Load makes once.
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
    ''' Picking a group switches to group mode and rebinds both range combos to the table "CM" plus
    ''' the group value. For example, value 3 binds to CM3. Only CM1 to CM6 are filled in
    ''' Load_DataSelect. The grid itself is not reloaded here; that happens when a range combo
    ''' closes.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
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
    ''' Closing a range combo first checks its matching radio button, so choosing a range alone is
    ''' enough to switch the filter mode.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case mcc.Name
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
    ''' Builds the WHERE clause from the checked radio button. If no branch sets sqlW, it
    ''' concatenates as empty and every person is listed. If group mode is checked but no group is
    ''' chosen, the method exits and the grid keeps its old rows.
    ''' </summary>
    Sub Load_DataOption()

        Dim sqlW As String
        If rdb_All.Checked Then
            sqlW = ""
        End If
        If rdb_Cm1.Checked Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' Val turns an empty combo into 0. For example, group 2 with range 5 to 9 gives
                ' "where (PNT_Person.Cmb2ID between 5 and 9)".
                sqlW = "where (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Person codes are compared as text, and single quotes are doubled so a code
            ' containing one stays inside the literal.
            sqlW = " where  (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' The Try absorbs the failure when TAP_OTNormal does not exist yet, as on the first load;
        ' GetDataset then creates it.
        Try
            ds_Table.Tables("TAP_OTNormal").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Dim sqlDay As String = " "
        ' The select list and FROM part come from LoginTime; the join adds the Email column that
        ' the grid edits and SaveEdit reads.
        sqlStr = LoginTime.sqlPersonName & ",PNT_PersonDetail.Email    " & LoginTime.sqlForm & _
                 "    INNER JOIN  PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID   " & _
                  sqlW & "  Order by PNT_Person.PersonCode   "


        da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)
        gexTime.SetDataBinding(ds_Table, "TAP_OTNormal")

    End Sub
    ''' <summary>
    ''' Set once the employee range combos are bound; it lets SetEmp bind them lazily on the first
    ''' click only.
    ''' </summary>
    Dim ckcomboEmp As Boolean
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
    ''' Fills the employee code list, the six grouping tables and the group list. The range combos
    ''' start bound to CM1 until a group is picked.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
                    LoginTime.sqlForm & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Load_DataSelect must run before Load_DataOption, and the handlers are attached afterwards.
    ''' </summary>
    Private Sub FrmSetEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ckcomboEmp = False
        Load_DataSelect()
        Load_DataOption()
        setOptinClick()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            SaveEdit()
        End If
    End Sub

    ''' <summary>
    ''' UpdateData pushes any pending grid edit into the DataTable before the view filters for
    ''' modified rows. The original and current emails are then compared, so a row edited and then
    ''' set back to its old value is skipped.
    ''' </summary>
    Sub SaveEdit()
        Dim v As New DataView(ds_Table.Tables("TAP_OTNormal"))
        gexTime.UpdateData()
        v.RowStateFilter = DataViewRowState.ModifiedCurrent
        For i As Integer = 0 To v.Count - 1
            If v(i).Row("Email", DataRowVersion.Original) & "" <> v(i).Row("Email") & "" Then
                ' Each changed row gets its own connExecute and its own transaction, committed
                ' before the next row.
                cExecute = New connExecute("")
                ' The "?" placeholder receives the email through the "@p1" parameter below.
                cmdsqlStr = " Update  PNT_PersonDetail  Set  Email=?     Where  PersonID =  " & v(i)("PersonID")
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.sqlParameter_Value("@p1", "NV", v(i)("Email") & "")
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            End If
        Next
        ' Reloading refetches TAP_OTNormal, so the saved rows are no longer marked modified and
        ' the next save does not resend them.
        Load_DataOption()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
