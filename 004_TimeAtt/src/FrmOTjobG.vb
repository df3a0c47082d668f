' Form for viewing and editing every row of table PNM_JG in the gexStatus grid. On load it runs
' LoadLang, then LoadData, then SetDataBindings, so the grid binds to a table that already holds
' data. Releasing Enter in the grid writes pending edits to the database and then reloads the
' table.
Imports Janus.Windows.GridEX

Public Class FrmOTjobG

#Region "Varible"
    Private ds_Table As New DataSet     '--- Define Dataset
    Private da_Table As New Mydata(adoConn, "", "")       '--- Define Data Connection Maintable
    Private da_TableTmp As New Mydata(adoConn, "", "")

#End Region

    Public Sub LoadLang()
        If Lang = "E" Then
        End If

    End Sub

    Private Sub FrmOTjobG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadLang()
        LoadData()
        SetDataBindings()

    End Sub


    Public Sub LoadData()

        Try
            ' The table does not exist on the first load, so Clear throws and the empty Catch
            ' absorbs it; on later loads it empties the rows before they are refetched.
            ds_Table.Tables("PNM_JG").Clear()
            Reset()

        Catch ex As Exception

        End Try


        sqlStr = "select * from PNM_JG "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_JG", False)


    End Sub


    Public Sub SetDataBindings()


        gexStatus.SetDataBinding(ds_Table, "PNM_JG")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then

            gexStatus.UpdateData()
            ' Sends the dataset's added, changed and deleted rows for PNM_JG back through da_Table
            ' before the table is reloaded.
            da_Table.Update(ds_Table, "PNM_JG")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
            ' Reloading replaces the grid contents with what the database now holds, so the cursor
            ' is moved back to the first row.
            LoadData()
            gexStatus.MoveFirst()

        End If
    End Sub


End Class
