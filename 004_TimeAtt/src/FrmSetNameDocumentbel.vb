' Edits the DOC_DocumentNametr table in a Janus GridEX grid. On load, the table is read into a
' shared dataset and bound to the grid, and year and month lists are bound to the grid's two
' drop-downs. Adding, saving with Enter, and deleting each change the grid's add and delete
' permissions around the data change. After each change, the dataset is written back through the
' da_Table adapter.
Imports System.Data.OleDb
Public Class FrmSetNameDocumentbel


    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Add-new is switched on here and switched off again by the Enter handler after saving.
        ' The new-row line therefore exists only between this click and the next Enter.
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        ' The cursor goes to the column at index 1, the second column, so typing starts there.
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim da_TableDel As New Mydata(adoConn, "", "")

        If (MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

            ' Delete and add-new are enabled only around the Delete call and are disabled right
            ' after it. The removed row is then written back to DOC_DocumentNametr.
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True

            gexStatus.Delete()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            da_Table.UpdateNoTry(ds_Table, "DOC_DocumentNametr")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

        End If
    End Sub

    'ให้ทำงานตอน Enter
    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp

        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            ' UpdateData commits the pending cell edit into the bound dataset before the adapter
            ' saves it. After the save, add-new is closed and the table is reloaded, and the
            ' cursor returns to the first row.
            gexStatus.UpdateData()
            da_Table.Update(ds_Table, "DOC_DocumentNametr")
            BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            LoadData()
            gexStatus.MoveFirst()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub FrmSetNameDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadData must run first because the grid binds to the table that this query creates in
        ' ds_Table.
        LoadData()
        SetDataBindings()

    End Sub
    Sub LoadData()
        Try
            ' On first load the table is not yet in the dataset, so Clear throws and the empty
            ' Catch absorbs it. On later calls the existing rows are cleared before the query runs
            ' again.
            ds_Table.Tables("DOC_DocumentNametr").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select * from DOC_DocumentNametr "
        da_Table.GetDataset(ds_Table, sqlStr, "DOC_DocumentNametr", False)
    End Sub

    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "DOC_DocumentNametr")


        'add  Combo year 
        Dim da_Table As New Mydata(adoConn, "", "")

        ' The year and month lists go into a separate local dataset, each under its own table
        ' name. The local da_Table here hides the form's field of the same name.
        Dim objds As New DataSet
        Try
            objds.Tables("EVAYear").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select * from EVM_Year "
        da_Table.GetDataset(objds, sqlStr, "EVAYear", False)
        CType(gexStatus.DropDowns("DropDown1"), Janus.Windows.GridEX.GridEX).SetDataBinding(objds, "EVAYear")
        CType(gexStatus.DropDowns("DropDown1"), Janus.Windows.GridEX.GridEX).Refresh()

        'add  Combo Month 
        Try
            objds.Tables("EVAmon").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select * from EVM_Month "
        da_Table.GetDataset(objds, sqlStr, "EVAmon", False)
        CType(gexStatus.DropDowns("DropDown2"), Janus.Windows.GridEX.GridEX).SetDataBinding(objds, "EVAmon")
        CType(gexStatus.DropDowns("DropDown2"), Janus.Windows.GridEX.GridEX).Refresh()

    End Sub


End Class
