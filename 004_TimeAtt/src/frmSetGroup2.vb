''' <summary>
''' Lets the user narrow the employee list (all employees, a range within one of the group tables
''' CM1–CM6, or a range of person codes), tick employees and first-level product groups, and save a
''' Tmp_InDirect row for every ticked employee paired with every second-level group under each
''' ticked first-level group. Every table lives in the shared ds_Table and is filled by name through
''' da_Table. Loading fills the lookup tables, then attaches the handlers that route radio clicks
''' and range-combo close-ups to Load_DataOption, which rebuilds the Person table. Saving reads the
''' tick columns of Person and TAM_GroupProduct1, so Person exists only after a filter has run.
''' </summary>
Public Class frmSetGroup2
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub Load_DataSelect()
        Try
            ' Each table is cleared before its fill so reloading replaces rows instead of adding
            ' to them; on the first call the table is not there yet, Tables returns Nothing, and
            ' the empty Catch swallows the resulting error.
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try

        ' Person IDs and codes for the two code-range combos, which SetEmp binds only on first
        ' click.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' The range combos start on CM1; mcc_SelectGroup_CloseUp rebinds them to whichever CM
        ' table is chosen.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        ' TAM_SelectGroup is filled by ConnLoadTableMaster; its Value supplies both the CM table
        ' suffix and the Cmb column number used in the filter.
        Call LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub


    Private LoadTableMaster As New ConnLoadTableMaster
    Private Sub frmSetGroup2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset so the first click on either code combo binds it.
        ckcomboEmp = False
        Call Load_DataSelect()
        Call setOptinClick()

        Dim dt1 As New DataTable()

        ' Creating the table first with a Boolean ck column gives the tick column that type before
        ' the fill adds the others; if the table already exists, Add throws and the Catch ignores
        ' it.
        Try
            dt1.TableName = "TAM_GroupProduct1"
            dt1.Columns.Add(New DataColumn("ck", GetType(Boolean)))
            ds_Table.Tables.Add(dt1)
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("TAM_GroupProduct1").Clear()
        Catch ex As Exception

        End Try
        ' "0 as ck" starts every product group unticked.
        sqlStr = " SELECT   TAM_GroupProduct1.TAM_GroupProduct1ID,TAM_GroupProduct1.Code_,TAM_GroupProduct1.NameProduct,Code_ + ' ' + NameProduct as P_Name " & _
            " ,0 as ck FROM    TAM_GroupProduct1   Order by TAM_GroupProduct1.Code_  "

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)
        G1.SetDataBinding(ds_Table, "TAM_GroupProduct1")

    End Sub

    Private Sub setOptinClick()

        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' Picking a group always switches the filter to the group-range mode; with empty text the
        ' range combos keep their current binding.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' For example, Value 3 binds both range combos to table CM3, and Load_DataOption will
            ' then filter on PNT_Person.Cmb3ID.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If
    End Sub

    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' The combo's name decides which filter mode is switched on before the person list
        ' reloads.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()

    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds sWhere from whichever radio is checked, then refills Person. With group 2 and range
    ''' values 5 and 9, sWhere becomes " and (PNT_Person.Cmb2ID between 5 and 9) "; Val turns an
    ''' empty combo value into 0.
    ''' </summary>
    Private Sub Load_DataOption()
        Dim sWhere As String = ""
        Dim dt As New DataTable()

        ' Same pre-creation as TAM_GroupProduct1, so Person's ck column is Boolean; later calls
        ' hit the Catch because the table exists.
        Try
            dt.TableName = "Person"
            dt.Columns.Add(New DataColumn("ck", GetType(Boolean)))
            ds_Table.Tables.Add(dt)
        Catch ex As Exception

        End Try


        If rdb_All.Checked Then sWhere = ""

        If rdb_Cm1.Checked Then
            ' With no group chosen, the method returns and Person keeps its previous rows.
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                sWhere = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked Then
            ' Apostrophes are doubled so a code containing one stays inside the SQL literal.
            sWhere = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        ' sWhere begins with " and " and is placed right after LoginTime.L_Wh.
        sqlStr = LoginTime.sqlPersonName & ",0 as ck " & LoginTime.sqlForm & LoginTime.L_Wh & " " & sWhere & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub

    ''' <summary>
    ''' Set once the employee combos are bound, so later clicks skip rebinding.
    ''' </summary>
    Private ckcomboEmp As Boolean

    Private Sub SetEmp()

        If ckcomboEmp = False Then
            ' Lets pending window messages run before binding the combos.
            System.Windows.Forms.Application.DoEvents()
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

    Private Sub TN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TN1.Click
        Dim Dr_G1 As DataRow

        ' Ticks every product group; TN2 unticks them. The 1 and 0 are converted to the column's
        ' Boolean.
        For Each Dr_G1 In ds_Table.Tables("TAM_GroupProduct1").Rows
            Dr_G1("Ck") = 1
        Next

    End Sub

    Private Sub TN2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TN2.Click
        Dim Dr_G1 As DataRow

        For Each Dr_G1 In ds_Table.Tables("TAM_GroupProduct1").Rows
            Dr_G1("Ck") = 0
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Data_SaveTime returns False when any insert failed for a reason other than a duplicate
        ' key, which selects the second message.
        If MessageBox.Show("คุณต้องการบันทึกข้อมูลใช่หรือไม่", "ข้อความ", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        If Data_SaveTime() Then
            MessageBox.Show("บันทึกเสร็จเรียบร้อย", "ข้อความ", MessageBoxButtons.OK)
        Else
            MessageBox.Show("บันทึกข้อมูลไม่สำเร็จบางรายการ", "ข้อความ", MessageBoxButtons.OK)
        End If
    End Sub


    Function Data_SaveTime() As Boolean
        ' Pushes edits still open in the grids into the bound tables so the latest ticks are read
        ' below.
        gexPerson.UpdateData()
        G1.UpdateData()
        Data_SaveTime = True
        ' If no filter has run yet, Person does not exist; nothing is saved and success is
        ' reported.
        If ds_Table.Tables("Person") Is Nothing Then Return True

        xgp1.Visible = True
        xgp2.Visible = True
        Try

            Dim Dr_G1 As DataRow
            Dim Dr, dr2 As DataRow
            Dim Vali(2) As Long
            Dim i As Long = 0
            Vali(0) = 0 : Vali(1) = 0 : Vali(2) = 0
            ' Vali(0) is the total number of steps (employees × product groups) and Vali(1) the
            ' steps done. With 4 employees and 5 groups, Vali(0) = 20, and after the third group
            ' of the first ticked employee the bar is set to Int(3 / 20 × 100) = 15.
            Vali(0) = ds_Table.Tables("Person").Rows.Count * ds_Table.Tables("TAM_GroupProduct1").Rows.Count
            For Each Dr In ds_Table.Tables("Person").Rows

                If Dr("ck") = True Then

                    For Each Dr_G1 In ds_Table.Tables("TAM_GroupProduct1").Rows
                        System.Windows.Forms.Application.DoEvents()

                        Vali(1) = Vali(1) + 1
                        ' The bar only moves while it is below its maximum.
                        If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                            XtraProgressBar1.BarValue = Int((Vali(1) / Vali(0) * 100))
                            XtraProgressBar1.TextBegin = "....    "
                            XtraProgressBar1.BarPerformStep(False)
                        End If

                        If Dr_G1("ck") = True Then
                            Try
                                ' TAM_GroupProduct2 is reloaded with the second-level groups of
                                ' the current ticked first-level group.
                                ds_Table.Tables("TAM_GroupProduct2").Clear()
                            Catch ex As Exception

                            End Try

                            ModulClass.sqlStr = " SELECT   TAM_GroupProduct2.TAM_GroupProduct2ID , TAM_GroupProduct2.Code_ ,  TAM_GroupProduct2.Name_,Code_ + ' ' +  Name_ as P_Name  " & _
                            " FROM    TAM_GroupProduct2  Where  TAM_GroupProduct1ID=" & Dr_G1("TAM_GroupProduct1ID") & " order by  TAM_GroupProduct2.Code_ "
                            da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct2", False)

                            For Each dr2 In ds_Table.Tables("TAM_GroupProduct2").Rows
                                ' Each insert runs in its own transaction, so a failing pair is
                                ' rolled back alone and the loop goes on to the next pair.
                                cExecute = New connExecute("")
                                Try
                                    cExecute.BeginTransaction()

                                    cmdsqlStr = " insert into   Tmp_InDirect(personid,TAM_GroupProduct2ID)  values(" & Dr("PersonID") & ", " & dr2("TAM_GroupProduct2ID") & " )"
                                    cExecute.sqlStr = cmdsqlStr
                                    cExecute.cmdConnection()
                                    cExecute.Transaction()
                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()

                                Catch ex As Exception
                                    cExecute.Rollback()
                                    ' A pair already stored (the key of Tmp_InDirect) is no failure.
                                    If InStr(ex.Message, "Cannot insert duplicate key") = 0 Then Data_SaveTime = False

                                End Try

                            Next



                        End If

                    Next

                Else
                    ' An unticked employee still advances the step count by the full number of
                    ' groups, so the percentage stays in line with Vali(0).
                    System.Windows.Forms.Application.DoEvents()
                    Vali(1) = Vali(1) + ds_Table.Tables("TAM_GroupProduct1").Rows.Count
                End If

            Next
        Finally
            ' Runs even when an exception leaves the loop, so the progress controls are always
            ' hidden again; the exception itself still reaches Button1_Click.
            xgp1.Visible = False
            xgp2.Visible = False
        End Try


    End Function

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim Dr_G1 As DataRow

        ' Ticks every listed employee; ToolStripMenuItem2 unticks them. Both need the Person table
        ' that Load_DataOption creates.
        For Each Dr_G1 In ds_Table.Tables("Person").Rows
            Dr_G1("Ck") = 1
        Next
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim Dr_G1 As DataRow

        For Each Dr_G1 In ds_Table.Tables("Person").Rows
            Dr_G1("Ck") = 0
        Next
    End Sub



End Class
