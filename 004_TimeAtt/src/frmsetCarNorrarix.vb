''' <summary>
''' Lets the user view and edit three car entries and three rates per person, stored in Tmp_CarRATE
''' and joined onto the person list, then save the edits back. On load it fills lookup tables into
''' the shared dataset and only then wires the radio-button and range-combo events. Each of those
''' events rebuilds a filter and reloads the "Person" grid. Saving walks the modified rows only: it
''' inserts where the original PID is zero and updates otherwise, all in one transaction, then
''' accepts the changes so that a later save sees the stored PID.
''' </summary>
Public Class frmsetCarNorrarix
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by the grid and every combo: holds "Person", "Rdb_IDEmp", "CM1" to "CM6" and
    ''' "TAM_SelectGroup".
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Used only for the grid reload; da_Table fills the lookup tables.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set once the employee range combos have been bound, so binding happens lazily on first click
    ''' and only once.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Public Y_ As Integer
    Public M_ As Integer
    Public P_ As Integer

    ''' <summary>
    ''' Called at the end of Load, after the lookup tables are bound. It routes all three options to
    ''' rdb_Click and the four range combos to mcc_CloseUp.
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
    ''' Checks the option matching the combo that was just closed, then reloads the grid.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The control name alone decides which option gets checked.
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
    ''' Builds the extra condition xStr that follows LoginTime.L_Wh. Example: group value 2, range 5
    ''' to 9 gives " and (PNT_Person.Cmb2ID between 5 and 9) ".
    ''' </summary>
    Sub Load_DataOption()
        Dim xStr As String
        If rdb_All.Checked Then
            xStr = ""
        End If
        If rdb_Cm1.Checked Then
            ' With the group option but no group chosen, it returns without reloading, so the grid
            ' keeps its previous rows.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            ' Val of an empty bound yields 0. If Value is not above 0, xStr stays Nothing, which
            ' concatenates as empty, so no extra filter applies.
            If mcc_SelectGroup.Value > 0 Then xStr = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

        End If
        If rdb_IDEmp.Checked Then
            ' Codes compare as strings, so the range follows text order; embedded quotes are
            ' doubled.
            xStr = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ' Inside Try because the "Person" table does not exist on the first call, and Tables
            ' returns Nothing then.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' The left outer join keeps people with no car row; their PID comes back null, which
        ' SaveEditData reads as 0.
        sqlStr = LoginTime.sqlPersonName & ",Tmp_CarRATE.[PersonID] as PID,Tmp_CarRATE.[Car_1],Tmp_CarRATE.[Car_2],Tmp_CarRATE.[Car_3],Tmp_CarRATE.[Car_1Rate],Tmp_CarRATE.[Car_2Rate],Tmp_CarRATE.[Car_3Rate]  " & LoginTime.sqlForm & " LEFT OUTER JOIN  Tmp_CarRATE ON PNT_Person.PersonID = Tmp_CarRATE.PersonID   " _
                & LoginTime.L_Wh & "  " & xStr & "    Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub

    Sub Load_DataSelect()
        Try
            ' Each lookup table is cleared first when it already exists; on the first call the
            ' failure is caught and ignored.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " : sqlStr &= LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound here; CM2 to CM6 wait for mcc_SelectGroup_CloseUp to rebind to them.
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

        ' Its Value column selects which CMn table and which PNT_Person.CmbnID column are used.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' The option is switched even when no group is chosen, but the grid reloads only when a
        ' range combo closes.
        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            ' Example: group value 3 binds both combos to "CM3", filled by Load_DataSelect.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Sub SetEmp()
        If ckcomboEmp = False Then
            ' Lets pending UI messages run before the employee list is bound.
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


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes the grid's pending cell edit into its row first; otherwise the last edit would
        ' not show as modified.
        gexPerson.UpdateData()
        SaveEditData()
    End Sub
    Sub SaveEditData()
        Try
            Dim DT As New System.Data.DataView
            DT = New System.Data.DataView(ds_Table.Tables("Person"))
            ' Only edited existing rows pass this filter; added or deleted rows are not sent.
            DT.RowStateFilter = DataViewRowState.ModifiedCurrent

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            For I As Integer = 0 To DT.Count - 1
                ' Example: a person with no car row has PID null, which becomes "" and then Val 0,
                ' so an insert is chosen.
                If Val(DT(I).Row("PID", DataRowVersion.Original) & "") = 0 Then
                    cmdsqlStr = "insert into Tmp_CarRATE (Car_1,Car_2,Car_3,Car_1Rate,Car_2Rate,Car_3Rate ,PersonID ) " _
                                & "values('" & Replace(DT(I)("Car_1") & "", "'", "''") & "','" & Replace(DT(I)("Car_2") & "", "'", "''") & "','" & Replace(DT(I)("Car_3") & "", "'", "''") & "'," & Val((DT(I)("Car_1Rate") & "")) & " , " & Val((DT(I)("Car_2Rate") & "")) & " ," & Val((DT(I)("Car_3Rate") & "")) & " ,  " & DT(I)("Personid") & ")"
                    ' Records that the row now exists. AcceptChanges then makes this the original
                    ' value, so the next save issues an update.
                    DT(I).Row("PID") = DT(I)("Personid")
                Else
                    cmdsqlStr = "Update Tmp_CarRATE set " _
                                & "Car_1='" & Replace(DT(I)("Car_1") & "", "'", "''") & "',Car_2='" & Replace(DT(I)("Car_2") & "", "'", "''") & "',Car_3='" & Replace(DT(I)("Car_3") & "", "'", "''") & "',Car_1Rate = " & Val((DT(I)("Car_1Rate") & "")) & ",Car_2Rate = " & Val((DT(I)("Car_2Rate") & "")) & ",Car_3Rate = " & Val((DT(I)("Car_3Rate") & "")) & "    Where PersonID=" & DT(I)("Personid") & ""
                End If
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' Every statement joins the same transaction. If any one throws, Commit and
                ' AcceptChanges are skipped, so the rows stay modified for another attempt.
                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()
            ds_Table.Tables("Person").AcceptChanges()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmsetCarNorrarix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        ' Checked before the handlers are attached, so this does not trigger a grid load.
        rdb_All.Checked = True
        Load_DataSelect()
        setOptinClick()
    End Sub

End Class
