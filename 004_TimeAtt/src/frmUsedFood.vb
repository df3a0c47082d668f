' Shows, for the person in PersonID, at most 50 rows of tmp_FoodSeldeTro (highest Work_ first) in
' a GridEX grid, where the user can add, save and delete rows. On load the highlight rule is set,
' then LoadData fills ds_Table and the grid is bound to that table. Save and the delete button
' write changes back through da_Table. PersonID must be set before the form loads, because the
' query and each new row use it.
Imports Janus.Windows.GridEX

Public Class frmUsedFood
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")

    Public date_ As Date
    Public PersonID As Double

    Public Sub LoadLang()
        Dim Row As DataRow
        ' Rows whose Food1 is -1 get a red background, so rows added by Button2 stand out.
        Dim Fc As New GridEXFormatCondition(gexStatus.RootTable.Columns("Food1"), ConditionOperator.Equal, -1)
        Fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        gexStatus.RootTable.FormatConditions.Add(Fc)
    End Sub

    Private Sub frmUsedFood_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        LoadData()
        SetDataBindings()
    End Sub

    Public Sub LoadData()
        Try
            ' On the first load the table does not exist yet, so the exception is ignored. Later
            ' loads empty it, so reloading does not pile up duplicate rows.
            ds_Table.Tables("tmp_FoodSeldeTro").Clear()
        Catch ex As Exception

        End Try

        ' PersonID is joined into the SQL as a number. If it is 0, only rows with PersonID 0 are
        ' returned.
        sqlStr = "select top 50 * from tmp_FoodSeldeTro  Where PersonID=" & PersonID & "  order by   Work_  desc "
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_FoodSeldeTro", False)
    End Sub

    Public Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "tmp_FoodSeldeTro")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Save()

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexStatus.AllowAddNew = InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
        ' Adding stays allowed only until Save turns it off again.
        gexStatus.MoveToNewRecord()
        gexStatus.SetValue("PersonID", PersonID)
        gexStatus.SetValue("Time_", Now)
        gexStatus.SetValue("Food1", -1)
        gexStatus.Focus()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Save()
        End If
    End Sub

    Public Sub Save()
        ' UpdateData commits the row being edited in the grid to ds_Table, so that row is included
        ' in the update.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "tmp_FoodSeldeTro")

        gexStatus.AllowAddNew = InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.False

        LoadData()
        gexStatus.MoveFirst()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Da1 As New Mydata(adoConn, "", "")


        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            gexStatus.RootTable.AllowDelete = InheritableBoolean.True
            gexStatus.AllowDelete = InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = InheritableBoolean.True

            gexStatus.AllowAddNew = InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True

            ' Delete only works while AllowDelete is on, so it is switched on just for this call
            ' and off again after it.
            gexStatus.Delete()

            gexStatus.AllowAddNew = InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.False

            gexStatus.AllowDelete = InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = InheritableBoolean.False

            da_Table.UpdateNoTry(ds_Table, "tmp_FoodSeldeTro")

            gexStatus.RootTable.AllowDelete = InheritableBoolean.False
        End If

    End Sub
End Class
