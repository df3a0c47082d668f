' Lets the user view and edit each person's overtime-hour limit, the PRIROVEX_LimitOTH column of
' TAP_DataTime, filtered to all people, a range within a chosen group, or a range of person codes.
' On load it fills lookup tables into one shared DataSet and wires the radio buttons and range
' combos so that any filter change reruns the person query into the "Person" table bound to the
' grid. Limits can be typed per row or applied to every loaded row at once. Saving writes only the
' changed rows, in a single transaction.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System


Public Class FrmLimitOTTDK
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by every query in the form: Person, Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup all
    ''' live here, and reloads clear an existing table rather than create a new one.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' da_Table fills the lookup tables and da_ fills the Person grid.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Public _Case As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' The lookups load first so the combos have data before their handlers can fire. Grid column 3
    ''' is then bound to the limit column that the person query adds.
    ''' </summary>
    Private Sub FrmAddMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_DataSelect()
        setOptinClick()
        gexPerson.Tables(0).Columns(3).Caption = "โอทีไม่เกิน (ชม)"
        gexPerson.Tables(0).Columns(3).DataMember = "PRIROVEX_LimitOTH"
    End Sub

    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        ' Closing any range combo also checks the radio button for that filter before reloading,
        ' so picking a range alone is enough to apply it.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = sender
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
    ''' Buffer stays Nothing when no option applies, and then adds nothing to the SQL. In group mode
    ''' a blank group exits without reloading, while a group value of 0 or less loads everyone. For
    ''' example, group 2 with range 5 to 9 gives " and (PNT_Person.Cmb2ID between 5 and 9) ", and an
    ''' empty combo value becomes 0 through Val.
    ''' </summary>
    Sub Load_DataOption()
        Dim Buffer As String
        If rdb_All.Checked = True Then
            Buffer = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                Buffer = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so the codes stay inside the SQL literals. The range is a
            ' text comparison on PersonCode.
            Buffer = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "

        End If

        ' On the first call the table does not exist yet, so Clear throws and the empty Catch
        ' ignores it.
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
        ' The inner join leaves out any person without a TAP_DataTime row, so only people who have
        ' a limit row can be edited.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",TAP_DataTime.PRIROVEX_LimitOTH " & M_Declared.LoginTime.sqlForm & "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & M_Declared.LoginTime.L_Wh & "  " & Buffer & "    Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub

    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' The start and end employee combos share this one table.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' All six group tables are loaded now, but only CM1 is bound here. The others wait for
        ' mcc_SelectGroup_CloseUp to switch the range combos to them.
        sqlStr = M_Declared.LoginTime.sqlDistinctCm1 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm2 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm3 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm4 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm5 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm6 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' A group's value picks both the CMn table and the Cmb{n}ID column used in
        ' Load_DataOption.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes any cell still being edited into its DataRow so the row counts as modified before
        ' the save reads it.
        gexPerson.UpdateData()
        SaveEditData()
    End Sub

    Sub SaveEditData()
        Try
            Dim dv As New DataView
            dv = New DataView(ds_Table.Tables("Person"))
            ' Only edited rows pass this filter, so untouched people are never written.
            dv.RowStateFilter = DataViewRowState.ModifiedCurrent

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            For i As Integer = 0 To dv.Count - 1
                ' The limit is written as a quoted string and PersonID is appended unquoted.
                cmdsqlStr = "Update TAP_DataTime set PRIROVEX_LimitOTH='" & Replace(dv(i)("PRIROVEX_LimitOTH") & "", "'", "''") & "'  Where PersonID=" & dv(i)("Personid")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next
            ' Commit is reached only when every update has run. Any exception rolls them all back
            ' and goes to the error message instead.
            cExecute.Commit()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Answering No leaves the rows unchanged.
        If MessageBox.Show(TMsg.คุณต้องตั้งค่าใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' Guards against pressing this before any person query has created the table.
            If ds_Table.Tables("Person") Is Nothing Then Exit Sub
            For Each Rs As DataRow In ds_Table.Tables("Person").Rows
                ' Only the in-memory rows change; they become Modified and are written when
                ' Button1 is pressed.
                Rs("PRIROVEX_LimitOTH") = txtB.Text.Trim & ""
            Next
        End If


    End Sub
    ''' <summary>
    ''' Choosing a group rebinds both range combos to that group's table, e.g. value 3 binds "CM3".
    ''' Their text is cleared so an old range from another group is not reused. The grid reloads
    ''' only on the next combo close or radio click.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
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

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
