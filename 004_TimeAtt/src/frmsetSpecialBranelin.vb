' Loads employees together with their TAP_DataTime rows into an editable grid, filtered by all
' staff, a range within an organisational group or position, or a range of person codes, with an
' optional daily or monthly salary filter. The load handler first fills the lookup tables in the
' shared ds_Table and then attaches handlers, so every radio, range-combo or checkbox change
' rebuilds the "Person" table through Load_DataOption. TypeProcess decides which TAP_DataTime
' column the grid's fourth column edits and which save routine runs. Button3 can stamp one txtB
' value onto every loaded row before saving. Saving sends one UPDATE per modified row inside a
' single transaction, and saveFailed holds back the success message when that transaction throws.
Option Strict Off
Option Explicit On 

Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.SqlClient
''' <summary>
''' This form edits one value per employee in TAP_DataTime. TypeProcess 122 edits ck3G2S, 198 edits
''' Shift_OTBPlus, and any other value edits pay_SundaySolnedex.
''' </summary>
Public Class frmsetSpecialBranelin


    ''' <summary>
    ''' Holds every table the form binds to: Rdb_IDEmp, CM1 to CM6, Position and TAM_SelectGroup for
    ''' the filters, and Person for the grid. Clearing one of these tables empties whatever control
    ''' is bound to it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")

    Dim CkAED As String
    ''' <summary>
    ''' Supplies the TAM_SelectGroup table filled in Load_DataSelect.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Relabels controls only when Lang is "E". The two LoadLabel calls give the same indexes
    ''' different text: the shared filter captions are read from set "G", then the grid and button
    ''' captions from the form's own set.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            Call LoginTime.LoadLabel("G")
            Me.GroupBox2.Text = LoginTime.Ck_Label(Name, 1)
            Me.rdb_All.Text = LoginTime.Ck_Label(Name, 2)
            Me.rdb_IDEmp.Text = LoginTime.Ck_Label(Name, 3)
            Me.mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Name, 3)
            Me.mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Name, 3)
            Me.rdb_Cm1.Text = LoginTime.Ck_Label(Name, 5)
            Me.Label2.Text = LoginTime.Ck_Label(Name, 4)
            Me.Label12.Text = LoginTime.Ck_Label(Name, 4)
            Me.Label13.Text = LoginTime.Ck_Label(Name, 6)

            Call LoginTime.LoadLabel((Name))
            Me.Text = LoginTime.Ck_Label(Name, 7)
            Me.Label1.Text = LoginTime.Ck_Label(Name, 2)
            Me.gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Name, 3)
            Me.gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Name, 4)
            Me.Button1.Text = LoginTime.Ck_Label(Name, 5)
            Me.Button2.Text = LoginTime.Ck_Label(Name, 6)
            CheckBox2.Text = "Month"
            CheckBox1.Text = "Day"
        End If
    End Sub

    ''' <summary>
    ''' Lookups are loaded before the handlers are attached. The permission check runs last, so its
    ''' NoEdit setting overrides the edit type chosen in the TypeProcess branches.
    ''' </summary>
    Private Sub frmsetSpecialBranelin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
        Call Load_DataSelect()
        Call setOptinClick()
        ' Makes the employee range combos bind lazily, on the first click that reaches SetEmp.
        ckcomboEmp = False
        If LoginTime.TypeProcess = 122 Then
            gexPerson.Tables(0).Columns(3).Caption = "ได้รับเงินค่าทำงานวันหยุด"
            gexPerson.Tables(0).Columns(3).DataMember = "ck3G2S"
            gexPerson.Tables(0).Columns(3).ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
            gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.CheckBox
            gexPerson.Tables(0).Columns(3).Width = 150
            Label1.Text = "1=ได้รับ  0=ไม่ได้รับ"
            Label1.Left -= 50
            Label1.AutoSize = True
        End If
        ' The bulk-set label, textbox and button are hidden, and the grid is moved up 30 and made
        ' 30 taller, so its bottom edge stays where it was.
        If LoginTime.TypeProcess = 198 Then
            gexPerson.Tables(0).Columns(3).Caption = "รหัสพนักงานสำหรับ Export"
            gexPerson.Tables(0).Columns(3).DataMember = "Shift_OTBPlus"
            gexPerson.Tables(0).Columns(3).ColumnType = Janus.Windows.GridEX.ColumnType.Text
            gexPerson.Tables(0).Columns(3).EditType = Janus.Windows.GridEX.EditType.TextBox
            gexPerson.Tables(0).Columns(3).Width = 150
            Label1.Visible = False
            txtB.Visible = False
            Button3.Visible = False
            gexPerson.Top -= 30
            gexPerson.Height += 30
        End If
        If LoginTime.Type_OpenMenu = 1 Then
            Call CkEditMoney()
        End If
    End Sub

    ''' <summary>
    ''' A user with no ADM_CkProgram row for ProCode 'ZESA' gets a read-only fourth column and a
    ''' disabled Button3.
    ''' </summary>
    Public Sub CkEditMoney()
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZESA'  and  UserID = " & LoginTime.L_IDUser
        da.GetDataset(ds, sqlStr, "ADM_CkProgram", False)
        If ds.Tables("ADM_CkProgram").Rows.Count <= 0 Then
            Button3.Enabled = False
            gexPerson.RootTable.Columns(3).EditType = Janus.Windows.GridEX.EditType.NoEdit
        End If
    End Sub

    ''' <summary>
    ''' Must run only once, because each AddHandler adds another subscription and Load_DataOption
    ''' would then run once per subscription.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Closing any range combo also selects its radio, so picking a bound switches the filter mode.
    ''' The match is on the control's Name string, so renaming a control breaks it.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Myobj As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case Myobj.Name
            Case "mccE_Cm1", "mccS_Cm1" : rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp" : rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds a WHERE fragment from the checked radio and the salary checkboxes, then refills and
    ''' rebinds the Person table.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim sqlWhOpt As String
        If rdb_All.Checked = True Then
            sqlWhOpt = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' In group mode with no group chosen, the method returns before reloading, so the grid
            ' keeps its old rows.
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            ' Group values 1 to 6 map to columns Cmb1ID to Cmb6ID. For example, group 3 with
            ' bounds 10 and 25 gives " and (PNT_Person.Cmb3ID between 10 and 25) ". An empty bound
            ' passes through Val and becomes 0.
            If (mcc_SelectGroup.Value > 0 And mcc_SelectGroup.Value < 7) Then
                sqlWhOpt = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
            ' Value 7 is the in-memory "position" row appended in Load_DataSelect, and it filters
            ' on PositionID.
            If mcc_SelectGroup.Value = 7 Then
                sqlWhOpt = " and (PNT_Person.PositionID  between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Person codes are compared as quoted text, with any single quote doubled, so the
            ' range follows string ordering rather than numeric ordering.
            sqlWhOpt = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ' On the first load the table does not exist yet, and the exception from Clear is
            ' swallowed.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim Ckwd As String = ""
        ' The salary filter applies only when exactly one box is checked. Both checked or neither
        ' checked adds no condition.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then Ckwd = "  and PNT_Person.TypeProcessSalary='D'  "

            If CheckBox2.Checked = True Then Ckwd = "  and PNT_Person.TypeProcessSalary='M'  "

        End If


        ' Selects the person columns plus every TAP_DataTime column joined on PersonID. The grid
        ' DataMembers and the save routines rely on the TAP_DataTime column names.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.* " + LoginTime.sqlForm _
            + "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " _
            + LoginTime.L_Wh _
            + "  " & sqlWhOpt & Ckwd & "    Order by PNT_Person.PersonCode"

        ' Fills Person through da_ rather than da_Table, then rebinds the grid to the refreshed
        ' table.
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
   
    End Sub

    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp on the first click only. DoEvents lets pending UI
    ''' messages run before the binding.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub

        System.Windows.Forms.Application.DoEvents()

        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True

    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Each lookup query reuses the same L_Wh restriction as the grid query, so the filter choices
    ''' match the employees the grid can show.
    ''' </summary>
    Public Sub Load_DataSelect()
        Dim dr As DataRow
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " _
            + LoginTime.sqlForm & LoginTime.L_Wh _
            + "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The range combos start on CM1. mcc_SelectGroup_CloseUp rebinds them when another group
        ' is chosen.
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

        Call LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        ' Adds the position option with ID 7 after binding. It exists only in ds_Table and is not
        ' written back to the database.
        dr = ds_Table.Tables("TAM_SelectGroup").NewRow
        dr("ID") = 7
        dr("P_Name") = "ตำแหน่ง"
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(dr)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes the cell still being edited into the DataTable, so it counts as a modified row
        ' for the save routines.
        Call gexPerson.UpdateData()
        ' Reset on each click, so one failed save does not suppress the message on a later
        ' successful save.
        saveFailed = False
        If LoginTime.TypeProcess = 122 Then
            Call SaveEditDatack3G2S()
        ElseIf LoginTime.TypeProcess = 198 Then
            Call SaveEditData_DorraVel()
        Else
            Call SaveEditData()
        End If
        If Not saveFailed Then MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private saveFailed As Boolean
    ''' <summary>
    ''' Saves Shift_OTBPlus as quoted text for rows in the ModifiedCurrent state only. Rows are not
    ''' marked accepted afterwards, so they stay modified until Load_DataOption reloads the table,
    ''' and saving again resends them.
    ''' </summary>
    Public Sub SaveEditData_DorraVel()
        Try
            Dim dv As New DataView
            dv = New DataView(Me.ds_Table.Tables("Person"))
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            For i As Integer = 0 To dv.Count - 1
                cmdsqlStr = "Update TAP_DataTime set Shift_OTBPlus='" & Replace(dv(i)("Shift_OTBPlus") & "", "'", "''") & "'" & _
                            "  Where PersonID=" & dv(i)("Personid")
                ' Each statement goes through the same sequence of sqlStr, cmdConnection,
                ' Transaction and ExecuteNonQuery. Commit comes only after the loop, so every row
                ' shares one transaction.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
        Catch ex As Exception
            saveFailed = True
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
    ''' <summary>
    ''' Writes ck3G2S as 1 or 0 for the rows that changed.
    ''' </summary>
    Public Sub SaveEditDatack3G2S()
        Try
            Dim dv As New DataView
            dv = New DataView(Me.ds_Table.Tables("Person"))
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Dim vv As Integer
            For i As Integer = 0 To dv.Count - 1
                ' A null cell makes the comparison with True throw, and the catch saves that row
                ' as 0.
                Try
                    If dv(i)("ck3G2S") = True Then
                        vv = 1
                    Else
                        vv = 0
                    End If
                Catch ex As Exception
                    vv = 0
                End Try
                cmdsqlStr = "Update TAP_DataTime set ck3G2S=" & vv & _
                            "  Where PersonID=" & dv(i)("Personid")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
        Catch ex As Exception
            saveFailed = True
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
    ''' <summary>
    ''' Val turns the cell text into a number, so an empty cell saves 0 and "12.5abc" saves 12.5.
    ''' </summary>
    Public Sub SaveEditData()
        Try
            Dim dv As New DataView
            dv = New DataView(Me.ds_Table.Tables("Person"))
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            For i As Integer = 0 To dv.Count - 1
                cmdsqlStr = "Update TAP_DataTime set pay_SundaySolnedex=" & Val(dv(i)("pay_SundaySolnedex") & "") & _
                            "  Where PersonID=" & dv(i)("Personid")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
        Catch ex As Exception
            saveFailed = True
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes answer, writes Val of txtB into every loaded row. Nothing reaches the database
    ''' until Button1 saves the rows, which are now modified.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องตั้งค่าใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim dr As DataRow
        ' Exits when no search has created the Person table yet.
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        If LoginTime.TypeProcess = 122 Then
            For Each dr In ds_Table.Tables("Person").Rows
                dr("ck3G2S") = Val(txtB.Text & "")
            Next
        Else
            For Each dr In ds_Table.Tables("Person").Rows
                dr("pay_SundaySolnedex") = Val(txtB.Text & "")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Forces group mode and rebinds both range combos to CM&lt;n&gt; or Position. Their text is
    ''' cleared first, so bounds from the previous group are not reused. It does not reload the
    ''' grid; that happens on the next range-combo close.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        Me.rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then
            Exit Sub
        Else
            If (Me.mcc_SelectGroup.Value > 0 And Me.mcc_SelectGroup.Value < 7) Then
                Me.mccS_Cm1.Text = ""
                Me.mccE_Cm1.Text = ""
                Me.mccS_Cm1.DataBindings.Clear()
                Me.mccE_Cm1.DataBindings.Clear()
                Me.mccS_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
                Me.mccE_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
            End If
            If Me.mcc_SelectGroup.Value = 7 Then
                Me.mccS_Cm1.Text = ""
                Me.mccE_Cm1.Text = ""
                Me.mccS_Cm1.DataBindings.Clear()
                Me.mccE_Cm1.DataBindings.Clear()
                Me.mccS_Cm1.SetDataBinding(ds_Table, "Position")
                Me.mccE_Cm1.SetDataBinding(ds_Table, "Position")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each checkbox click reloads the grid. See the exactly-one-checked rule in Load_DataOption.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Load_DataOption()

    End Sub

    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        Load_DataOption()

    End Sub
End Class
