''' <summary>
''' Lets the user set one per-person value for a filtered list of people and save it. The value
''' depends on `_Case`: `Rrp_Note` (case 1) or `ID_PlateHoliday` (case 2) in `TAP_DataTime`, or
''' `Note_` (case 3) in `tmp_sysReport` for the period given by `Y_`, `M_` and `P_`. On load, lookup
''' lists go into the shared `ds_Table` and filter handlers are attached. Each filter event calls
''' `Load_DataOption`, which rebuilds the "Person" grid query. `Button3` fills every loaded row with
''' one value, and `Button1` pushes grid edits and writes the changed rows in one transaction.
''' Callers must set `_Case`, and for case 3 `Y_`, `M_` and `P_`, before the form loads.
''' </summary>
Public Class FrmAddMemo

    ''' <summary>
    ''' Holds every table the form uses: Person for the grid, Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup
    ''' and TAM_PlateHoliday. Each is cleared before it is refilled.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Only fills the Person grid table, while `da_Table` fills the lookup tables.
    ''' </summary>
    Private da_ As New Mydata(ModulClass.adoConn, "", "")
    Private CkAED As String

    ''' <summary>
    ''' Only 1, 2 and 3 are handled. Any other value leaves the grid columns unconfigured and leaves
    ''' the query string unchanged.
    ''' </summary>
    Public _Case As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set once both employee range combos are bound, so the binding in `SetEmp` runs only on the
    ''' first click.
    ''' </summary>
    Private ckcomboEmp As Boolean
    ''' <summary>
    ''' Together with `M_` and `P_`, this keys the `tmp_sysReport` rows in case 3, both in the join
    ''' that loads them and in the insert or update that saves them.
    ''' </summary>
    Public Y_ As Integer
    Public M_ As Integer
    Public P_ As Integer


    ''' <summary>
    ''' Labels change only when the language is "E". Label index 6 is shared by `Label2` and
    ''' `Label12`.
    ''' </summary>
    Sub LoadLang()

        If ModulClass.Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            Me.rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            Me.rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 4)
            Me.Label13.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Label2.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Label12.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 9)
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.LHoliday.Text = LoginTime.Ck_Label(Me.Name, 11)

            With gexPerson

                .Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 7)
                .Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 8)

            End With

        End If

    End Sub

    ''' <summary>
    ''' The Person grid is not filled here. It stays empty until a radio button is clicked or a
    ''' range combo is closed.
    ''' </summary>
    Private Sub FrmAddMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadLang()

        ckcomboEmp = False

        Rdb_All.Checked = True

        Load_DataSelect()

        setOptinClick()

        Select Case (Me._Case)

            Case 1
                ' Grid columns 3 and 4 are alternative edit columns. Each case hides one and
                ' points the other's `DataMember` at the field being edited.
                gexPerson.Tables(0).Columns(4).Visible = False
                gexPerson.Tables(0).Columns(3).Caption = TMsg.หมายเหตุ
                gexPerson.Tables(0).Columns(3).DataMember = "Rrp_Note"
                Me.Text = TMsg.หมายเหตุ
                Me.lblMemo.Visible = True
                Me.txtB.Visible = True

            Case 2
                gexPerson.Tables(0).Columns(3).Visible = False
                gexPerson.Tables(0).Columns(4).Caption = TMsg.แม่แบบวันหยุด
                gexPerson.Tables(0).Columns(4).DataMember = "ID_PlateHoliday"
                Me.Text = TMsg.แม่แบบวันหยุด
                Me.LHoliday.Visible = True
                Me.mcc_Holiday.Visible = True
                ' The same holiday template table feeds both the `mcc_Holiday` picker and the
                ' grid's dropdown, so both offer the same list.
                LoadTableMaster.TAM_PlateHoliday(ds_Table, da_Table)
                Me.mcc_Holiday.SetDataBinding(ds_Table, "TAM_PlateHoliday")
                Me.gexPerson.DropDowns(0).SetDataBinding(ds_Table, "TAM_PlateHoliday")
                Me.mcc_Holiday.DropDownList.Columns(0).Caption = TMsg.แม่แบบวันหยุด
                ' Save is permission-checked only when `Type_OpenMenu` is 1; otherwise `Button1`
                ' keeps its designer state.
                If LoginTime.Type_OpenMenu = 1 Then
                    Me.Button1.Enabled = LoginTime.Ck_MENU_VADE("137", "E")
                End If

            Case 3
                gexPerson.Tables(0).Columns(4).Visible = False
                gexPerson.Tables(0).Columns(3).Caption = "เหตุผลที่เพิ่ม /ลดค่าจ้าง"
                gexPerson.Tables(0).Columns(3).DataMember = "Note_"
                Me.Text = "เหตุผลที่เพิ่ม /ลดค่าจ้าง"
                Me.lblMemo.Visible = True
                Me.txtB.Visible = True
        End Select

    End Sub
    ''' <summary>
    ''' Every handler attached here ends in `Load_DataOption`. `mcc_SelectGroup` is wired separately
    ''' through its Handles clause.
    ''' </summary>
    Sub setOptinClick()
        AddHandler Rdb_All.Click, AddressOf Me.rdb_Click
        AddHandler Rdb_Cm1.Click, AddressOf Me.rdb_Click
        AddHandler Rdb_IDEmp.Click, AddressOf Me.rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp

    End Sub
    ''' <summary>
    ''' Closing a range combo selects its matching radio button before reloading, so the range just
    ''' chosen is the filter applied. For example, closing `mccS_Emp` checks `Rdb_IDEmp` and reloads
    ''' by person code.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                Rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                Rdb_IDEmp.Checked = True
        End Select
        Me.Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Load_DataOption()
    End Sub

    ''' <summary>
    ''' `Sqlw` is appended after `L_Wh`, so each filter starts with " and ". If the group radio is
    ''' checked with a group value of 0 or less, `Sqlw` stays unset and the query runs unfiltered.
    ''' </summary>
    Sub Load_DataOption()

        Dim Sqlw As String
        If Rdb_All.Checked Then
            Sqlw = ""
        End If

        If Rdb_Cm1.Checked Then
            ' With no group chosen, the method exits and the grid keeps its previous rows.
            If Me.mcc_SelectGroup.Text = "" Then Exit Sub
            If Me.mcc_SelectGroup.Value > 0 Then
                ' `Val` turns an empty bound into 0. For example, group 2 with bounds 5 and 9
                ' gives " and (PNT_Person.Cmb2ID between 5 and 9) ".
                Sqlw = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If
        End If

        If Rdb_IDEmp.Checked Then
            ' The person code range is compared as text, and single quotes are doubled inside the
            ' literals.
            Sqlw = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' `Clear` throws when the table does not exist yet, such as on the first load, and that
        ' error is ignored.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        Select Case Me._Case

            Case 1
                sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.Rrp_Note " & LoginTime.sqlForm & _
                        "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & LoginTime.L_Wh & "  " & Sqlw & "    Order by PNT_Person.PersonCode"
            Case 2
                sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.ID_PlateHoliday " & LoginTime.sqlForm & _
                        "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & LoginTime.L_Wh & "  " & Sqlw & "    Order by PNT_Person.PersonCode"
            Case 3
                ' The `LEFT OUTER JOIN` keeps people who have no `tmp_sysReport` row for the
                ' period. Their `Y_` comes back null, which `SaveEditData` reads as "insert".
                sqlStr = LoginTime.sqlPersonName & ",tmp_sysReport.Note_ ,tmp_sysReport.Y_ " & LoginTime.sqlForm & _
                   " LEFT OUTER JOIN  tmp_sysReport ON PNT_Person.PersonID = tmp_sysReport.PersonID   and tmp_sysReport.Y_ =" & Y_ & "  and  tmp_sysReport.M_ =" & M_ & " and   tmp_sysReport.P_   = " & P_ & LoginTime.L_Wh & "  " & Sqlw & _
                   "    Order by PNT_Person.PersonCode"
        End Select

        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        ' The grid is rebound after each fill so it shows the freshly queried rows.
        Me.gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub
    ''' <summary>
    ''' Loads the employee list and six distinct lists, CM1 to CM6. Only CM1 is bound to the range
    ''' combos here; the others are bound when a group is picked in `mcc_SelectGroup`.
    ''' </summary>
    Sub Load_DataSelect()


        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch Ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        Me.mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        Me.mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch Ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch Ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch Ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch Ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch Ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        Me.mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Pushes any cell still being edited into the `DataTable`, so the modified-row filter in
        ' `SaveEditData` sees it.
        gexPerson.UpdateData()

        Me.SaveEditData()

    End Sub

    ''' <summary>
    ''' All writes share one transaction and commit together. `AcceptChanges` then marks the rows
    ''' unchanged, so the next save writes only newer edits. If an exception occurs, an error
    ''' message is shown and the row states remain modified.
    ''' </summary>
    Sub SaveEditData()

        Dim ModifyTb As DataView

        Try

            ModifyTb = New DataView
            ModifyTb = New DataView(ds_Table.Tables("Person"))
            ' Only rows edited since the last load or save are written. Rows that Button3 fills count as
            ' edited, so a fill-all followed by Save writes every loaded row.
            ModifyTb.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            cExecute.BeginTransaction()


            For i As Integer = 0 To ModifyTb.Count - 1
                Select Case Me._Case
                    Case 1
                        cmdsqlStr = "Update TAP_DataTime set Rrp_Note='" & Replace(ModifyTb(i).Item("Rrp_Note") & "", "'", "''") & "'  Where PersonID=" & ModifyTb(i).Item("Personid")

                    Case 2
                        cmdsqlStr = "Update TAP_DataTime set ID_PlateHoliday= " & Val(ModifyTb(i).Item("ID_PlateHoliday") & "") & "   Where PersonID=" & ModifyTb(i).Item("Personid")
                    Case 3

                        ' A null original `Y_` becomes `Val("")` = 0, meaning no row exists yet
                        ' for this period, so an insert is used. Setting `Y_` on the row, and then
                        ' `AcceptChanges` after commit, makes the original `Y_` nonzero, so a
                        ' later save of the same person updates instead of inserting again.
                        If Val(ModifyTb(i).Row("Y_", DataRowVersion.Original) & "") = 0 Then
                            cmdsqlStr = "insert into tmp_sysReport ( Note_,Y_,M_,P_,Personid) values('" & Replace(ModifyTb(i).Item("Note_") & "", "'", "''") & "'," & Y_ & "," & M_ & "," & P_ & "," & ModifyTb(i).Item("Personid") & ")"
                            ModifyTb(i).Row("Y_") = Y_

                        Else
                            cmdsqlStr = "Update tmp_sysReport set Note_='" & Replace(ModifyTb(i).Item("Note_") & "", "'", "''") & "'  Where PersonID=" & ModifyTb(i).Item("Personid") & " and Y_ =" & Y_ & "  and  M_ =" & M_ & " and   P_   = " & P_
                        End If
                End Select

                ' Each statement runs through the same `cExecute`, inside the transaction begun
                ' before the loop.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


            Next
            cExecute.Commit()
            ds_Table.Tables("Person").AcceptChanges()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Sets the chosen value on every loaded row, after confirmation, without touching the database
    ''' until Save. An empty holiday picker gives `Val("")` = 0.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dr As DataRow
        If MessageBox.Show(TMsg.คุณต้องตั้งค่าใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        For Each dr In ds_Table.Tables("Person").Rows
            Select Case Me._Case
                Case 1
                    dr("Rrp_Note") = Me.txtB.Text.Trim & ""
                Case 3
                    dr("Note_") = Me.txtB.Text.Trim & ""
                Case 2
                    dr("ID_PlateHoliday") = Val(Me.mcc_Holiday.Value & "")
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Switches both range combos to table "CM" plus the group value; for example, value 3 binds
    ''' CM3. Old text and bindings are cleared first. Setting `Checked` in code raises no `Click`,
    ''' so the grid reloads only on a later combo close or radio click.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        Me.Rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then Exit Sub
        If Me.mcc_SelectGroup.Value > 0 Then

            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""
            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()
            Me.mccS_Cm1.SetDataBinding(Me.ds_Table, "CM" & Me.mcc_SelectGroup.Value)
            Me.mccE_Cm1.SetDataBinding(Me.ds_Table, "CM" & Me.mcc_SelectGroup.Value)


        End If
    End Sub

    ''' <summary>
    ''' Binds the employee combos lazily on first click. `DoEvents` first lets pending window
    ''' messages run.
    ''' </summary>
    Sub SetEmp()
        If Not ckcomboEmp Then
            Application.DoEvents()
            Me.mccE_Emp.SetDataBinding(Me.ds_Table, "Rdb_IDEmp")
            Me.mccS_Emp.SetDataBinding(Me.ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True

        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()


    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()

    End Sub
End Class
